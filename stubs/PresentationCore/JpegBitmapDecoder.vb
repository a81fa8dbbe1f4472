' Stand-in for WPF's PresentationCore, which Mono does not have. It holds only the JPEG
' metadata reading that Models.PhotoInfo.ReadImage calls, and reads Date Taken and Title
' from the photo's EXIF through System.Drawing.
Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace Global.System.Windows.Media.Imaging

    Public Enum BitmapCreateOptions
        PreservePixelFormat = 1
    End Enum

    Public Enum BitmapCacheOption
        [Default] = 0
    End Enum

    Public Class BitmapMetadata

        Private _DateTaken As String
        Private _Title As String

        ''' <summary>
        ''' Date Taken in the current culture's general format, so DateTime.Parse reads it back;
        ''' Nothing when the photo has no DateTimeOriginal.
        ''' </summary>
        Public ReadOnly Property DateTaken() As String
            Get
                Return _DateTaken
            End Get
        End Property

        ''' <summary>
        ''' XPTitle, else ImageDescription; Nothing when the photo has neither.
        ''' </summary>
        Public ReadOnly Property Title() As String
            Get
                Return _Title
            End Get
        End Property

        Friend Sub New(ByVal Photo As Image)
            Dim Original As String = ReadText(Photo, &H9003, Encoding.ASCII)
            Dim Taken As DateTime
            If Original IsNot Nothing AndAlso DateTime.TryParseExact(Original, "yyyy:MM:dd HH:mm:ss", CultureInfo.InvariantCulture, DateTimeStyles.None, Taken) Then
                _DateTaken = Taken.ToString(CultureInfo.CurrentCulture)
            End If

            _Title = ReadText(Photo, &H9C9B, Encoding.Unicode)
            If _Title Is Nothing Then _Title = ReadText(Photo, &H10E, Encoding.ASCII)
        End Sub

        Private Shared Function ReadText(ByVal Photo As Image, ByVal PropertyId As Integer, ByVal TextEncoding As Encoding) As String
            For Each Item As PropertyItem In Photo.PropertyItems
                If Item.Id = PropertyId Then
                    Dim Text As String = TextEncoding.GetString(Item.Value).TrimEnd(ChrW(0))
                    If Text <> "" Then Return Text
                End If
            Next
            Return Nothing
        End Function

    End Class

    Public Class BitmapFrame

        Private _Metadata As BitmapMetadata

        Public ReadOnly Property Metadata() As BitmapMetadata
            Get
                Return _Metadata
            End Get
        End Property

        Friend Sub New(ByVal Metadata As BitmapMetadata)
            _Metadata = Metadata
        End Sub

    End Class

    Public Class JpegBitmapDecoder

        Private _Frames As ReadOnlyCollection(Of BitmapFrame)

        Public ReadOnly Property Frames() As ReadOnlyCollection(Of BitmapFrame)
            Get
                Return _Frames
            End Get
        End Property

        Public Sub New(ByVal BitmapStream As Stream, ByVal CreateOptions As BitmapCreateOptions, ByVal CacheOption As BitmapCacheOption)
            ' libgdiplus keeps EXIF only for an image read from a file, so the stream's file is read.
            Using Photo As Image = Image.FromFile(DirectCast(BitmapStream, FileStream).Name)
                _Frames = New ReadOnlyCollection(Of BitmapFrame)(New BitmapFrame() {New BitmapFrame(New BitmapMetadata(Photo))})
            End Using
        End Sub

    End Class

End Namespace
