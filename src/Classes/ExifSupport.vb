Namespace Classes
''' <summary>
''' Reads EXIF values from a bitmap's property items.
''' </summary>
Public NotInheritable Class ExifSupport

    Private Sub New()

    End Sub

    ''' <summary>
    ''' The Short value of an EXIF property, for example 274 (Orientation), or DefaultValue when
    ''' the bitmap does not have it.
    ''' </summary>
    Public Shared Function GetExifShort(ByVal SourceBitmap As Bitmap, ByVal PropertyId As Integer, ByVal DefaultValue As Short) As Short
        For Each myItem As Imaging.PropertyItem In SourceBitmap.PropertyItems
            If myItem.Id = PropertyId AndAlso myItem.Value.Length >= 2 Then
                Return BitConverter.ToInt16(myItem.Value, 0)
            End If
        Next
        Return DefaultValue
    End Function

End Class
End Namespace
