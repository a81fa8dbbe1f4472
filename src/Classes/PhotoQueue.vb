Imports System.IO

Namespace Classes
''' <summary>
''' The JPEG photos of the saved folders, handed out in random order. One queue is shared by
''' every screen's worker thread, so no photo repeats before all were shown.
''' </summary>
Public Class PhotoQueue

    Private _Photos As New List(Of Models.PhotoInfo)
    Private _Unshown As New List(Of Models.PhotoInfo)
    Private _MyRandom As New Random

    Public ReadOnly Property PhotoCount() As Integer
        Get
            Return _Photos.Count
        End Get
    End Property

    ''' <summary>
    ''' Reads each saved folder and its subfolders; a folder that does not exist is skipped.
    ''' PhotoPaths is Nothing until the settings were first saved.
    ''' </summary>
    Public Sub New()
        If My.Settings.PhotoPaths Is Nothing Then Exit Sub

        For Each myFolder As String In My.Settings.PhotoPaths
            If Not Directory.Exists(myFolder.Trim) Then Continue For

            For Each myFile As String In Directory.GetFiles(myFolder.Trim, "*", SearchOption.AllDirectories)
                Select Case Path.GetExtension(myFile).ToLower
                    Case ".jpg", ".jpeg"
                        _Photos.Add(New Models.PhotoInfo(myFile))
                End Select
            Next
        Next
    End Sub

    ''' <summary>
    ''' Nothing when there are no photos. Once all were handed out, the same PhotoInfo objects
    ''' start again, so their WorkingBitmap is reused.
    ''' </summary>
    Public Function GetNextImage() As Models.PhotoInfo
        SyncLock _Unshown
            If _Photos.Count = 0 Then Return Nothing
            If _Unshown.Count = 0 Then _Unshown.AddRange(_Photos)

            Dim myIndex As Integer = _MyRandom.Next(0, _Unshown.Count)
            Dim myPhoto As Models.PhotoInfo = _Unshown(myIndex)
            _Unshown.RemoveAt(myIndex)
            Return myPhoto
        End SyncLock
    End Function

End Class
End Namespace
