Imports System.IO
Imports ValtaVan.Media.Collage.Classes
Imports ValtaVan.Media.Collage.Models

Public Class PhotoTests
    Inherits SettingsTest

    ''' <summary>
    ''' Holds the test JPEGs and a sub folder; orange.jpg sits one level up, outside it.
    ''' </summary>
    Private Shared ReadOnly Photos As String = Path.Combine(DataFolder, "photos")

    <Fact>
    Public Sub PhotoQueue_ReadsJpegsInFoldersAndSubfolders_SkipsMissingFolders()
        ' The missing folder is skipped without error. The count of 3 covers the files in Photos
        ' and its sub folder but not ../orange.jpg.
        My.Settings.PhotoPaths = Lines(Photos, Path.Combine(DataFolder, "missing"))

        Assert.Equal(3, New PhotoQueue().PhotoCount)
    End Sub

    <Fact>
    Public Sub PhotoQueue_WithNoFoldersSaved_HasNoPhotos()
        My.Settings.PhotoPaths = Nothing
        Dim Queue As New PhotoQueue

        Assert.Equal(0, Queue.PhotoCount)
        ' With no photos at all, GetNextImage returns Nothing rather than throwing.
        Assert.Null(Queue.GetNextImage())
    End Sub

    <Fact>
    Public Sub PhotoQueue_ShowsEveryPhotoBeforeAnyRepeats()
        My.Settings.PhotoPaths = Lines(Photos)
        Dim Queue As New PhotoQueue

        ' Each round makes exactly PhotoCount picks, and HashSet.Add returns False on a repeat. A
        ' round is therefore one full pass of the queue before it refills, and the same objects
        ' may come back in the next round.
        For Round As Integer = 1 To 3
            Dim Shown As New HashSet(Of PhotoInfo)
            For Pick As Integer = 1 To Queue.PhotoCount
                Assert.True(Shown.Add(Queue.GetNextImage()))
            Next
        Next
    End Sub

    <Theory>
    <InlineData("turned.jpg", 6)>
    <InlineData("intel.jpg", 8)>
    <InlineData("sub/plain.jpeg", 1)>
    Public Sub GetExifShort_ReadsOrientationInEitherByteOrder_ElseTheDefault(File As String, Orientation As Short)
        Dim Photo As New PhotoInfo(Path.Combine(Photos, File))

        ' 274 is the Orientation tag. plain.jpeg expects the default of 1, which GetExifShort
        ' returns when the photo lacks the tag.
        Assert.Equal(Orientation, ExifSupport.GetExifShort(Photo.SourceBitmap, 274, CShort(1)))
    End Sub

    <Theory>
    <InlineData("turned.jpg", "Caption + Date", "Beach day|2019-07-04")>
    <InlineData("turned.jpg", "Date", "2019-07-04")>
    <InlineData("turned.jpg", "None", " ")>
    <InlineData("intel.jpg", "Caption", "Harbour")>
    <InlineData("../orange.jpg", "Caption", "Orange upside")>
    <InlineData("../orange.jpg", "Caption + Date", "Orange upside|")>
    <InlineData("sub/plain.jpeg", "Caption", "plain")>
    <InlineData("sub/plain.jpeg", "Date", "")>
    Public Sub Caption_FollowsCaptionFormat(File As String, CaptionFormat As String, Expected As String)
        ' In Expected, "|" stands for a line break. For example, "Caption + Date" on orange.jpg
        ' gives its caption, a line break and nothing after it. "None" gives a single space.
        My.Settings.CaptionFormat = CaptionFormat
        My.Settings.DateTimeFormat = "yyyy-MM-dd"
        Dim Photo As New PhotoInfo(Path.Combine(Photos, File))
        Assert.NotNull(Photo.SourceBitmap)

        Assert.Equal(Expected.Replace("|", Environment.NewLine), Photo.Caption)
    End Sub

End Class
