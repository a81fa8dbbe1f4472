Imports System.IO
Imports System.Reflection
Imports ValtaVan.Media.Collage.Classes
Imports ValtaVan.Media.Collage.Forms
Imports ValtaVan.Media.Collage.Models

Public Class ScreenSaverFormTests
    Inherits SettingsTest

    ' A started form's worker thread runs until the process ends, so its form is never disposed.
    Private Shared ReadOnly Started As New List(Of ScreenSaverForm)

    Private Shared Function StartForm(Queue As PhotoQueue, Optional Random As Random = Nothing) As ScreenSaverForm
        Dim Form As New ScreenSaverForm(Screen.PrimaryScreen, Queue)
        If Random IsNot Nothing Then GetType(ScreenSaverForm).GetField("_MyRandom", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Form, Random)
        Form.Init()
        Started.Add(Form)
        WaitWhilePumping(1000)
        Return Form
    End Function

    ' The worker thread hands each repaint to this thread, so messages are pumped while waiting.
    Private Shared Sub WaitWhilePumping(Milliseconds As Integer)
        Dim Waited As Stopwatch = Stopwatch.StartNew()
        While Waited.ElapsedMilliseconds < Milliseconds
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    ' Paints the form's whole background into a bitmap, as a repaint of the screen does.
    Private Shared Function Paint(Form As ScreenSaverForm) As Bitmap
        Dim Result As New Bitmap(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height)
        Using G As Graphics = Graphics.FromImage(Result)
            GetType(ScreenSaverForm).GetMethod("OnPaintBackground", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form, {New PaintEventArgs(G, New Rectangle(Point.Empty, Result.Size))})
        End Using
        Return Result
    End Function

    Private Shared Function IsColor(Pixel As Color, Expected As Color) As Boolean
        Return Math.Abs(CInt(Pixel.R) - Expected.R) < 40 AndAlso Math.Abs(CInt(Pixel.G) - Expected.G) < 40 AndAlso Math.Abs(CInt(Pixel.B) - Expected.B) < 40
    End Function

    Private Shared Function Shows(Painted As Bitmap, Area As Rectangle, Expected As Color) As Boolean
        For X As Integer = Area.Left To Area.Right - 1
            For Y As Integer = Area.Top To Area.Bottom - 1
                If IsColor(Painted.GetPixel(X, Y), Expected) Then Return True
            Next
        Next
        Return False
    End Function

    Private Sub UseRedSidebar(Position As String, BarDrawFormat As String)
        My.Settings.SidebarColor = "Red"
        ' No photo, frame or caption is lime, so only the clock can show it.
        My.Settings.SidebarDateFontColor = "Lime"
        My.Settings.BarOpacity = 255
        My.Settings.SidebarPosition = Position
        My.Settings.BarDrawFormat = BarDrawFormat
        My.Settings.QuoteFormat = "None"
        My.Settings.Interval = 60
    End Sub

    <Fact>
    Public Sub Collage_DropsFramedPhotosTurnedPerOrientation()
        My.Settings.PhotoPaths = Lines(Path.Combine(DataFolder, "photos"))
        ' With no pause the worker's repaints come so fast that one DoEvents can run for many seconds.
        My.Settings.Interval = 1
        Dim Queue As New PhotoQueue
        Dim Form As ScreenSaverForm = StartForm(Queue)

        ' Frames are held only weakly by their photos, so each is kept here once seen.
        Dim Frames As New Dictionary(Of String, Bitmap)
        Dim Waited As Stopwatch = Stopwatch.StartNew()
        While Frames.Count < Queue.PhotoCount AndAlso Waited.ElapsedMilliseconds < 20000
            WaitWhilePumping(100)
            Dim Photo As PhotoInfo = Queue.GetNextImage()
            Dim Frame As Bitmap = Photo.WorkingBitmap
            If Frame IsNot Nothing Then Frames(Path.GetFileName(Photo.Filename)) = Frame
        End While
        Assert.Equal(Queue.PhotoCount, Frames.Count)

        ' turned.jpg is black above white, with Orientation 6: turned, the black stands on the right.
        Dim Turned As Bitmap = Frames("turned.jpg")
        Assert.True(IsColor(Turned.GetPixel(Turned.Width \ 4, Turned.Height * 2 \ 5), Color.White))
        Assert.True(IsColor(Turned.GetPixel(Turned.Width * 3 \ 4, Turned.Height * 2 \ 5), Color.Black))

        Dim Desktop As Bitmap = Form.GetBackgroundImage()
        Dim Pile As Bitmap = Form.GetCurrentImage()
        Dim Changed As Boolean = False
        For X As Integer = 0 To Pile.Width - 1 Step 16
            For Y As Integer = 0 To Pile.Height - 1 Step 16
                If Pile.GetPixel(X, Y) <> Desktop.GetPixel(X, Y) Then Changed = True
            Next
        Next
        Assert.True(Changed)
    End Sub

    ' Every pick is the highest: the photo goes to the bottom right, tilted 29 degrees.
    Private Class HighestRandom
        Inherits Random
        Public Overrides Function [Next](MaxValue As Integer) As Integer
            Return MaxValue - 1
        End Function
    End Class

    <Fact>
    Public Sub Collage_DropsATiltedPhotoOnItsChosenSpot()
        My.Settings.PhotoPaths = Lines(Path.Combine(DataFolder, "photos"))
        My.Settings.PhotoBackgroundColor = "Lime"
        My.Settings.Interval = 60
        Dim Pile As Bitmap = StartForm(New PhotoQueue, New HighestRandom).GetCurrentImage()

        Assert.True(Shows(Pile, New Rectangle(Pile.Width \ 2, Pile.Height \ 2, Pile.Width \ 2, Pile.Height \ 2), Color.Lime))
    End Sub

    <Theory>
    <InlineData("Right", "All")>
    <InlineData("Left", "All")>
    <InlineData("Right", "None")>
    Public Sub Sidebar_DrawsOnItsSideWithTheClock(Position As String, BarDrawFormat As String)
        UseRedSidebar(Position, BarDrawFormat)
        My.Settings.PhotoPaths = Lines(Path.Combine(DataFolder, "photos"))
        Dim Painted As Bitmap = Paint(StartForm(New PhotoQueue))

        Dim Width As Integer = Painted.Width
        Dim Left As Integer = If(Position = "Left", 0, Width - 300)
        Dim Shown As Boolean = BarDrawFormat <> "None"
        Assert.Equal(Shown, IsColor(Painted.GetPixel(Left + 150, 50), Color.Red))
        Assert.False(IsColor(Painted.GetPixel(Width - Left - 150, 50), Color.Red))

        Assert.Equal(Shown, Shows(Painted, New Rectangle(Left, Painted.Height - 200, 300, 200), Color.Lime))
    End Sub

    <Fact>
    Public Sub Sidebar_DrawsTheInfoTextInItsFontColor()
        UseRedSidebar("Right", "All")
        My.Settings.QuoteFormat = "Custom Quotes"
        My.Settings.AdditionalQuotes = "None"
        My.Settings.CustomQuotes = Lines("Carpe diem|Horace")
        My.Settings.SidebarInfoFontColor = "Yellow"
        Program.ReadAllData(False)
        Dim Painted As Bitmap = Paint(StartForm(New PhotoQueue))

        Assert.True(Shows(Painted, New Rectangle(Painted.Width - 300, 100, 300, 201), Color.Yellow))
    End Sub

    <Theory>
    <InlineData(False, False, False, True)>
    <InlineData(True, False, False, False)>
    <InlineData(True, True, False, True)>
    <InlineData(True, False, True, True)>
    Public Sub Dimming_FollowsPhotosDimScreenAndAllBlacksMode(WithPhotos As Boolean, DimScreen As Boolean, AllBlacksMode As Boolean, Dimmed As Boolean)
        UseRedSidebar("Right", "None")
        My.Settings.PhotoPaths = If(WithPhotos, Lines(Path.Combine(DataFolder, "photos")), Nothing)
        My.Settings.DimScreen = DimScreen
        My.Settings.AllBlacksMode = AllBlacksMode
        Dim Painted As Bitmap = Paint(StartForm(New PhotoQueue))

        Assert.Equal(Dimmed, IsColor(Painted.GetPixel(10, 10), Color.Red))
        ' The All Blacks image stands 50 px in from the side away from the sidebar. It counts only
        ' over the fill, since on an undimmed screen a photo's white frame may stand there.
        Dim Image As Bitmap = My.Resources.AllBlacks
        Dim Center As Color = Painted.GetPixel(50 + Image.Width \ 2, Painted.Height \ 2)
        Assert.Equal(AllBlacksMode, Dimmed AndAlso Center = Image.GetPixel(Image.Width \ 2, Image.Height \ 2) AndAlso Not IsColor(Center, Color.Red))
    End Sub

End Class
