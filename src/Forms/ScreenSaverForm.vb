Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Namespace Forms
Partial Public Class ScreenSaverForm

    ''' <summary>
    ''' Location of the original screen capture
    ''' </summary>
    ''' <remarks></remarks>
    Private _DesktopImage As Bitmap

    ''' <summary>
    ''' desktop with photo renderings
    ''' </summary>
    ''' <remarks></remarks>
    Private _DesktopPhotoPile As Bitmap

    ''' <summary>
    ''' Held while the pile is drawn on or painted, as GDI+ lets one thread at a time use a bitmap
    ''' </summary>
    ''' <remarks></remarks>
    Private _PileLock As New Object

    ''' <summary>
    ''' Source of photos
    ''' </summary>
    ''' <remarks></remarks>
    Private _PhotoSource As Classes.PhotoQueue

    ''' <summary>
    ''' Background thread for continuing process
    ''' </summary>
    ''' <remarks></remarks>
    Private _BackroundThread As System.Threading.Thread

    ''' <summary>
    ''' Centers text in rectangle for drawing photo captions
    ''' </summary>
    ''' <remarks></remarks>
    Private _CaptionFormat As New StringFormat()

    ''' <summary>
    ''' Delay in milliseconds before updating the screen again
    ''' </summary>
    ''' <remarks></remarks>
    Private _DelayInterval As Integer

    ''' <summary>
    ''' Buffer around photos
    ''' </summary>
    ''' <remarks></remarks>
    Private _ImageBuffer As Integer = 20

    ''' <summary>
    ''' The height of the image to draw on the screen
    ''' </summary>
    ''' <remarks></remarks>
    Private _ImageHeight As Integer = 240

    ''' <summary>
    ''' The width of the image to draw on the screen
    ''' </summary>
    ''' <remarks></remarks>
    Private _ImageWidth As Integer = 240

    ''' <summary>
    ''' Last time the screen was refreshed entirely
    ''' </summary>
    ''' <remarks></remarks>
    Private _LastResetTime As Long

    ''' <summary>
    ''' Interval length for when to repaint
    ''' </summary>
    ''' <remarks></remarks>
    Private _ResetInterval As Integer

    ''' <summary>
    ''' Random object for screen coordinates
    ''' </summary>
    ''' <remarks></remarks>
    Private _MyRandom As New Random

    ''' <summary>
    ''' Time last photo was shown
    ''' </summary>
    ''' <remarks></remarks>
    Private _ShownTime As Long

    ''' <summary>
    ''' This viewer's home screen
    ''' </summary>
    ''' <remarks></remarks>
    Private _HomeScreen As Screen

    ''' <summary>
    ''' Current mouse coordinates
    ''' </summary>
    ''' <remarks></remarks>
    Private _MouseLocation As Point

    ''' <summary>
    ''' Refresh event handler
    ''' </summary>
    ''' <remarks></remarks>
    Private _RefreshHandler As EventHandler

    ''' <summary>
    ''' Last time quote was show
    ''' </summary>
    ''' <remarks></remarks>
    Private _QuoteTime As Date = DateTime.Now

    ''' <summary>
    ''' Info text being displayed
    ''' </summary>
    ''' <remarks></remarks>
    Private _InfoText As String

    ''' <summary>
    ''' Current data item being displayed
    ''' </summary>
    ''' <remarks></remarks>
    Private _CurrentItem As Models.DisplayItem

    ''' <summary>
    ''' The brush to use for the date in the sidebar
    ''' </summary>
    ''' <remarks></remarks>
    Private _DrawBrushSidebarDate As Brush

    ''' <summary>
    ''' The brush to use for the main sidebar
    ''' </summary>
    ''' <remarks></remarks>
    Private _DrawBrushSidebar As Brush

    ''' <summary>
    ''' The starting position of the sidebar
    ''' </summary>
    ''' <remarks></remarks>
    Private _Left As Integer

    ''' <summary>
    ''' Padding to add to text if it's on the left
    ''' </summary>
    ''' <remarks></remarks>
    Private _FontMargin As Integer = 0

    Public Sub New(ByVal HomeScreen As Screen, ByVal Source As Classes.PhotoQueue)

        InitializeComponent()

        _HomeScreen = HomeScreen
        _PhotoSource = Source

        ' Captured before this form is shown, so the image holds the desktop rather than the form.
        _DesktopImage = GetBackgroundImage()

        If Program.RunningAsScreensaver() Then

            AddHandler KeyUp, AddressOf BaseScreenSaverForm_KeyDown
            AddHandler MouseMove, AddressOf BaseScreenSaverForm_MouseEvent
            AddHandler MouseDown, AddressOf BaseScreenSaverForm_MouseEvent

        End If

        AddHandler KeyDown, AddressOf BaseScreenSaverForm_KeyDown
        ' BarOpacity is the alpha channel; FromArgb throws outside 0 to 255.
        _DrawBrushSidebar = New SolidBrush(Color.FromArgb(My.Settings.BarOpacity, Color.FromName(My.Settings.SidebarColor)))
        _DrawBrushSidebarDate = New SolidBrush(Color.FromName(My.Settings.SidebarDateFontColor))
        If My.Settings.SidebarPosition.ToLower = "left" Then
            _Left = 0
        Else
            ' The sidebar is 300 px wide and flush with the right edge.
            _Left = _HomeScreen.Bounds.Width - 300
        End If

        _RefreshHandler = AddressOf ScreenSaver_CurrentImageUpdated

        ConfigureForm()

    End Sub

    ''' <summary>
    ''' Must run after the constructor, which sets _DesktopImage. Each call starts another worker
    ''' thread.
    ''' </summary>
    Public Sub Init()

        ' Setup relative image sizes
        _ImageHeight = Fix(_DesktopImage.VerticalResolution * 2.5)
        ' Photo size follows the capture's DPI, and the buffer is 8% of the height. At 96 DPI: 96
        ' * 2.5 = 240 px square, buffer Fix(19.2) = 19.
        _ImageWidth = Fix(_DesktopImage.HorizontalResolution * 2.5)
        _ImageBuffer = Fix(_ImageHeight * 0.08)

        ' Setup photo caption formatting
        _CaptionFormat.Alignment = StringAlignment.Center
        _CaptionFormat.LineAlignment = StringAlignment.Center
        _CaptionFormat.Trimming = StringTrimming.EllipsisCharacter

        ' Setup photo pile
        _DesktopPhotoPile = New Bitmap(_DesktopImage)
        ' The pile is wiped back to the bare desktop every 180000 ms, or 3 minutes.
        _ResetInterval = 180000
        ' Interval is in seconds; 0 leaves no pause between photos.
        _DelayInterval = My.Settings.Interval * 1000
        _LastResetTime = Environment.TickCount

        ' Start background image updater
        _ShownTime = Environment.TickCount
        _BackroundThread = New System.Threading.Thread(AddressOf ImageUpdater)
        ' Lets the process exit while this thread is still in its endless loop.
        _BackroundThread.IsBackground = True
        _BackroundThread.Start()

    End Sub

    ' Window style, remove borders, etc.
    Private Sub ConfigureForm()

        Me.ControlBox = False
        Me.DoubleBuffered = True
        Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        Me.ShowInTaskbar = False
        Me.TopMost = True
        Me.WindowState = FormWindowState.Normal
        Me.ShowIcon = False
        Me.StartPosition = FormStartPosition.Manual
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer, True)
        Me.Capture = True
        Me.Bounds = _HomeScreen.Bounds

        Cursor.Hide()

        ' When debugging, the window can be seen through and does not stay on top.
        If Debugger.IsAttached Then ' Make window small and transparent for design
            Me.Opacity = 0.8
            Me.TopMost = False
        End If

    End Sub

    ' User pressed a key in the form, exit away
    Private Sub BaseScreenSaverForm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)

        ' In screensaver mode any key exits (KeyUp is wired too); otherwise only Escape does.
        If Program.RunningAsScreensaver() OrElse e.KeyCode = Keys.Escape Then
            Application.Exit()
        End If

    End Sub

    ' Check mouse event and detect any changes
    Private Sub BaseScreenSaverForm_MouseEvent(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

        ' The first event only records the position. A stored position of exactly (0,0) counts as
        ' unset, so the next event after it is not compared.
        If Not _MouseLocation.IsEmpty Then
            If Not _MouseLocation = e.Location Then
                Application.Exit()
            End If
            ' A click without movement also exits. Mono counts a plain move as one click too, so a
            ' pressed button is what tells a click.
            If e.Clicks > 0 AndAlso e.Button <> MouseButtons.None Then
                Application.Exit()
            End If
        End If

        _MouseLocation = e.Location

    End Sub

    ' Retrieve the current screen as a bitmap ref
    Public Function GetBackgroundImage() As Bitmap

        Dim myBounds As Rectangle = _HomeScreen.Bounds
        ' Copies only this screen. Bounds are virtual-desktop coordinates, so X and Y are negative
        ' for screens left of or above the primary.
        Dim SourceBitmap As New Bitmap(myBounds.Width, myBounds.Height, Imaging.PixelFormat.Format32bppArgb)
        Using tmpGraph As Graphics = Graphics.FromImage(SourceBitmap)
            ' libgdiplus leaves a new bitmap at 0 DPI, where GDI+ gives it the screen's; Init sizes
            ' the photos from it.
            SourceBitmap.SetResolution(tmpGraph.DpiX, tmpGraph.DpiY)
            tmpGraph.CopyFromScreen(myBounds.X, myBounds.Y, 0, 0, myBounds.Size, CopyPixelOperation.SourceCopy)
        End Using

        Return SourceBitmap

    End Function

    ' Provide copy of current screen
    Public Function GetCurrentImage() As Bitmap
        ' Returns the live bitmap, not a copy; the worker swaps in a new one at each reset.
        Return _DesktopPhotoPile
    End Function

    ''' <summary>
    ''' Thread worker to extract the next image from the source controlled at its own pace
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ImageUpdater()

        While True ' Load photos until asked to quit

            ' Every pass, even a failed one, ends in the Finally with a repaint and the sleep.
            ' Nothing leaves the loop, so the thread ends only with the process.
            Try 'Paint next image to the image background
                SyncLock _PileLock
                    Using g As Graphics = Graphics.FromImage(_DesktopPhotoPile)

                        ' Check for reset
                        If Environment.TickCount - _LastResetTime > _ResetInterval Then
                            ' Replaces the pile with a fresh copy of the capture and drops every photo
                            ' drawn so far. The Graphics opened above and the old bitmap are released.
                            g.Dispose()
                            _DesktopPhotoPile.Dispose()
                            _DesktopPhotoPile = New Bitmap(_DesktopImage)
                            _LastResetTime = Environment.TickCount
                        End If

                        ' Pick photo
                        Dim CurrentPhoto As Models.PhotoInfo = _PhotoSource.GetNextImage()

                        ' Check for no photo
                        If CurrentPhoto IsNot Nothing Then

                            ' Create snapshot photo
                            Try

                                ' A photo handed out again keeps its WorkingBitmap, so frame and
                                ' caption are built only once per photo.
                                If CurrentPhoto.WorkingBitmap Is Nothing Then
                                    CreateSnapshotImage(CurrentPhoto)
                                End If

                                If CurrentPhoto.WorkingBitmap IsNot Nothing Then
                                    DrawImageRotated(CurrentPhoto)
                                End If

                            Catch

                            End Try

                        End If

                    End Using
                End SyncLock

            Catch ex As Exception

            Finally

                ' Render
                _RefreshHandler.Invoke(Me, Nothing)

                ' Wait
                System.Threading.Thread.Sleep(_DelayInterval)

            End Try

        End While

    End Sub

    ''' <summary>
    ''' Create a framed and properly cropped photo to add to the pile
    ''' </summary>
    ''' <param name="originalPhoto">Photo object to add</param>
    ''' <remarks></remarks>
    Private Sub CreateSnapshotImage(ByVal originalPhoto As Models.PhotoInfo)

        ' The frame is one buffer wide on each side, with three extra buffers below for the
        ' caption. At 96 DPI that gives 19+240+19 = 278 wide and 278+57 = 335 high.
        Dim TrueImageHeight As Integer = _ImageBuffer + _ImageHeight + _ImageBuffer
        Dim TrueImageWidth As Integer = _ImageBuffer + _ImageWidth + _ImageBuffer
        TrueImageHeight += _ImageBuffer * 3

        Dim DestinationImage As New Bitmap(TrueImageWidth, TrueImageHeight)
        Dim SourceImage As Image = Models.PhotoInfo.ConstrainSize(originalPhoto.SourceBitmap, _ImageWidth, _ImageHeight, True)

        Using gDestination As Graphics = Graphics.FromImage(DestinationImage)

            Models.PhotoInfo.SetDrawingQuality(gDestination)
            gDestination.Clear(Color.FromName(My.Settings.PhotoBackgroundColor))
            Using FramePen As New Pen(Brushes.Gray, 3)
                gDestination.DrawRectangle(FramePen, 0, 0, DestinationImage.Width - 1, DestinationImage.Height - 1)
            End Using

            ' EXIF tag 274 is Orientation; 1 (upright) is the default when the tag is missing.
            Dim orientation As Short = Classes.ExifSupport.GetExifShort(originalPhoto.SourceBitmap, 274, CShort(1))

            ' Only 3, 6 and 8 are handled, and the mirrored values 2, 4, 5 and 7 draw as stored.
            ' The turn happens after ConstrainSize, so a 90-degree turn swaps the constrained
            ' width and height inside the frame.
            Select Case orientation
                Case 3
                    SourceImage.RotateFlip(RotateFlipType.Rotate180FlipNone)
                Case 6
                    SourceImage.RotateFlip(RotateFlipType.Rotate90FlipNone)
                Case 8
                    SourceImage.RotateFlip(RotateFlipType.Rotate270FlipNone)
            End Select

            gDestination.DrawImage(SourceImage, _ImageBuffer, _ImageBuffer)
            SourceImage.Dispose()
            gDestination.DrawRectangle(Pens.LightGray, _ImageBuffer, _ImageBuffer, _ImageWidth - 1, _ImageHeight - 1)

            RenderCaption(originalPhoto, TrueImageWidth, gDestination)

        End Using

        ' The photo keeps only the finished frame from here on; the next pick of the same photo
        ' reuses it.
        originalPhoto.SourceBitmap = Nothing
        originalPhoto.WorkingBitmap = DestinationImage

    End Sub

    ''' <summary>
    ''' Drop photo on screen at random angle and location
    ''' </summary>
    ''' <param name="photo"></param>
    ''' <remarks></remarks>
    Private Sub DrawImageRotated(ByVal photo As Models.PhotoInfo)

        ' Setup screen position
        Dim ImageX As Integer = _MyRandom.Next(_DesktopPhotoPile.Width - _ImageWidth)
        ' Next throws when the pile is smaller than the photo in either direction, and the
        ' caller's Catch then skips this photo. The range uses the inner photo size rather than
        ' the framed WorkingBitmap size, so a frame can run past the right or bottom edge and be
        ' clipped.
        Dim ImageY As Integer = _MyRandom.Next(_DesktopPhotoPile.Height - _ImageHeight)
        ' Next(60) returns 0 to 59, so the tilt runs from -30 to +29 degrees.
        Dim ImageAngle As Single = _MyRandom.Next(60) - 30

        ' Render photo on screen
        Using g2 As Graphics = Graphics.FromImage(_DesktopPhotoPile)

            Models.PhotoInfo.SetDrawingQuality(g2)
            ' The photo turns about its own centre, so it stays where ImageX/ImageY put it.
            Dim Pivot As New Point(ImageX + photo.WorkingBitmap.Width \ 2, ImageY + photo.WorkingBitmap.Height \ 2)
            g2.TranslateTransform(Pivot.X, Pivot.Y)
            g2.RotateTransform(ImageAngle)
            g2.TranslateTransform(-Pivot.X, -Pivot.Y)
            Dim OpState As CompositingMode = g2.CompositingMode
            g2.CompositingMode = CompositingMode.SourceOver ' SourceCopy faster

            ' Draw drop-shadow
            Using DropShadow As New SolidBrush(Color.FromArgb(70, 30, 30, 30))
                Dim ShadowOffset As Integer = 8
                g2.FillRectangle(DropShadow, ImageX + ShadowOffset, ImageY + ShadowOffset, photo.WorkingBitmap.Width - 1, photo.WorkingBitmap.Height - 1)
            End Using

            ' Draw image
            g2.CompositingMode = OpState
            g2.DrawImageUnscaled(photo.WorkingBitmap, ImageX, ImageY)

        End Using

    End Sub

    ''' <summary>
    ''' Draw photo caption onto working image
    ''' </summary>
    ''' <param name="originalPhoto">Photo details</param>
    ''' <param name="trueImageWidth">Photo width</param>
    ''' <param name="g">Graphics object</param>
    ''' <remarks></remarks>
    Private Sub RenderCaption(ByVal originalPhoto As Models.PhotoInfo, ByVal trueImageWidth As Integer, ByVal g As Graphics)

        If Not My.Settings.CaptionFormat.ToLower = "none" Then

            Dim captionFont As Font
            Try
                If My.Settings.BoldCaptions Then
                    captionFont = New Font(My.Settings.CaptionFont, CSng(My.Settings.CaptionSize), FontStyle.Bold)
                Else
                    captionFont = New Font(My.Settings.CaptionFont, CSng(My.Settings.CaptionSize), FontStyle.Regular)
                End If
            Catch ex As Exception
                captionFont = New Font("Tahoma", 10, FontStyle.Regular)
            End Try

            ' The caption box starts two buffers below the photo top edge plus the photo height
            ' and is 2.5 buffers tall. At 96 DPI that is y = 278, height 47, inset 2 px from each
            ' side of the frame.
            Dim imageCaptionRect As New Drawing.Rectangle(2, _ImageHeight + (_ImageBuffer * 2), trueImageWidth - 4, Fix(_ImageBuffer * 2.5))
            Dim imageCaption As New GraphicsPath()
            Dim captionBrush As New SolidBrush(Color.FromName(My.Settings.PhotoCaptionColor))

            ' Font.Height is the line spacing in pixels and is passed here as the em size, so
            ' captions render somewhat larger than CaptionSize points.
            imageCaption.AddString(originalPhoto.Caption, captionFont.FontFamily, captionFont.Style, captionFont.Height, imageCaptionRect, _CaptionFormat)
            g.FillPath(captionBrush, imageCaption)
            captionFont.Dispose()
            captionBrush.Dispose()
            imageCaption.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Render screen image directly to form
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ScreenSaver_CurrentImageUpdated(ByVal sender As Object, ByVal e As EventArgs)

        If Me.InvokeRequired Then
            ' Invoke is synchronous, so the worker waits here until Refresh has finished on the UI
            ' thread.
            Me.Invoke(_RefreshHandler)
        Else
            ' Refresh paints immediately instead of queuing an invalidate.
            Me.Refresh() ' Render      
        End If

    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' Paint background image before printing clock
        ' The worker thread draws on the pile under the same lock.
        SyncLock _PileLock
            Dim CurrentImage As Bitmap = GetCurrentImage()
            ' With UserPaint and AllPaintingInWmPaint set, all drawing happens here. The pile goes
            ' down first and every overlay is drawn over it.
            e.Graphics.DrawImage(CurrentImage, 0, 0, CurrentImage.Width, CurrentImage.Height)
        End SyncLock

        ' Start drawing final layer
        Try

            ' The warning image sits 50 px from the edge opposite the sidebar, vertically centred.
            If My.Settings.AllBlacksMode Then ' Draw warning image for All Blacks mode

                Dim x As Integer
                If My.Settings.SidebarPosition.ToLower = "left" Then
                    x = _HomeScreen.Bounds.Width - My.Resources.AllBlacks.Width - 50
                Else
                    x = 50
                End If
                Dim y As Integer = (_HomeScreen.Bounds.Height - My.Resources.AllBlacks.Height) / 2
                e.Graphics.FillRectangle(_DrawBrushSidebar, 0, 0, _HomeScreen.Bounds.Width, _HomeScreen.Bounds.Height)
                e.Graphics.DrawImage(My.Resources.AllBlacks, x, y, My.Resources.AllBlacks.Width, My.Resources.AllBlacks.Height)

            Else ' Dim existing screen

                ' With no photos the screen is always dimmed; with photos, only when DimScreen is
                ' on. Both use the sidebar brush, whose alpha is BarOpacity.
                If _PhotoSource.PhotoCount = 0 Then
                    e.Graphics.FillRectangle(_DrawBrushSidebar, 0, 0, _HomeScreen.Bounds.Width, _HomeScreen.Bounds.Height)
                End If

                If My.Settings.DimScreen Then
                    If _PhotoSource.PhotoCount > 0 Then
                        e.Graphics.FillRectangle(_DrawBrushSidebar, 0, 0, _HomeScreen.Bounds.Width, _HomeScreen.Bounds.Height)
                    End If
                End If

            End If

            ' Draw bar
            Select Case My.Settings.BarDrawFormat.ToLower

                ' Return skips only the sidebar; the background is already painted.
                Case "none"
                    Return
                Case "all"
                    DrawSidebar(e)
                Case "nonprimary (s)"
                    If Not _HomeScreen.Primary Then
                        DrawSidebar(e)
                    End If
                Case "primary"
                    If _HomeScreen.Primary Then
                        DrawSidebar(e)
                    End If
                ' Unrecognised BarDrawFormat values draw the sidebar just as "all" does.
                Case Else
                    DrawSidebar(e)

            End Select

        Catch ex As Exception

        End Try

    End Sub

    Private Sub DrawSidebar(ByVal e As PaintEventArgs)

        ' The clock block starts 200 px above the bottom. Day, month and time sit at +0, +50 and
        ' +90.
        Dim ClockTop As Integer = _HomeScreen.Bounds.Height - 200

        e.Graphics.FillRectangle(_DrawBrushSidebar, _Left - 20, 0, _Left + 320, _HomeScreen.Bounds.Height)

        If My.Settings.ShowClock Then

            'draw date
            Dim dateDisplayFont As Font = Me.Font
            Dim timeDisplayFont As Font = Me.Font
            Try
                ' Day and month use half of SidebarDateSize, and the time uses the full size. The
                ' fallbacks of 30 and 60 keep that 1:2 ratio.
                dateDisplayFont = New Font(My.Settings.SidebarDateFont, CInt(My.Settings.SidebarDateSize / 2), FontStyle.Regular)
            Catch ex As Exception
                dateDisplayFont = New Font("Tahoma", 30, FontStyle.Regular)
            End Try
            Try
                timeDisplayFont = New Font(My.Settings.SidebarDateFont, My.Settings.SidebarDateSize, FontStyle.Regular)
            Catch ex As Exception
                timeDisplayFont = New Font("Tahoma", 60, FontStyle.Regular)
            End Try

            Dim DayName As String = GetDayName()
            Dim DayNumber As String = GetDayNumber()
            Dim MonthName As String = GetMonth()
            Dim Month As String = String.Format("{0} {1}", MonthName, DayNumber)
            Dim Time As String = GetTime()

            If My.Settings.Lowercase Then
                DayName = DayName.ToLower
                Month = Month.ToLower
                Time = Time.ToLower
            End If

            e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAlias
            e.Graphics.DrawString(DayName, dateDisplayFont, _DrawBrushSidebarDate, _Left + _FontMargin, ClockTop)
            e.Graphics.DrawString(Month, dateDisplayFont, _DrawBrushSidebarDate, _Left + _FontMargin, ClockTop + 50)
            e.Graphics.DrawString(Time, timeDisplayFont, _DrawBrushSidebarDate, _Left + _FontMargin - 6, ClockTop + 90)
            dateDisplayFont.Dispose()
            timeDisplayFont.Dispose()

        End If

        If Not My.Settings.QuoteFormat.ToLower = "none" Then
            DrawInformation(e)
        End If

    End Sub

    Private Sub DrawInformation(ByVal e As PaintEventArgs)

        ' InfoInterval is in seconds.
        If DateTime.Now.Subtract(_QuoteTime).TotalSeconds >= My.Settings.InfoInterval Then
            PickNewInformation()
        End If

        If _CurrentItem Is Nothing Then
            PickNewInformation()
        End If

        If _CurrentItem IsNot Nothing Then

            _InfoText = _CurrentItem.TopText
            _InfoText += Environment.NewLine + Environment.NewLine
            _InfoText += _CurrentItem.BottomText

            If My.Settings.Lowercase Then
                _InfoText = _InfoText.ToLower
            End If

            ' Define font
            Dim info As Font = Me.Font
            Dim infoBrush As Brush = New SolidBrush(Color.FromName(My.Settings.SidebarInfoFontColor))

            Dim quoteTop As Integer = 100

            Dim infoFormat As New StringFormat()
            infoFormat.Alignment = StringAlignment.Near
            infoFormat.LineAlignment = StringAlignment.Near
            infoFormat.Trimming = StringTrimming.EllipsisCharacter

            Try
                info = New Font(My.Settings.SidebarFont, CSng(My.Settings.SidebarSize), FontStyle.Regular)
            Catch ex As Exception
                info = New Font("Tahoma", 9.0!, FontStyle.Regular)
            End Try

            ' The text box ends 220 px above the bottom, just over the clock. On a 1080 px screen
            ' it spans y 100 to 860 and the clock starts at 880.
            Dim infoRect As New Rectangle(_Left + _FontMargin, quoteTop, 280, _HomeScreen.Bounds.Height - 320)
            Dim infoPath As New GraphicsPath()

            e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

            infoPath.AddString(_InfoText, _
                               info.FontFamily, _
                               info.Style, info.Height, _
                               infoRect, _
                               infoFormat)


            e.Graphics.FillPath(infoBrush, infoPath)
            info.Dispose()
            infoBrush.Dispose()
            infoFormat.Dispose()
            infoPath.Dispose()

        Else
            PickNewInformation()
        End If

    End Sub

    Private Sub PickNewInformation()

        Dim RandomQuoteType As Integer = 0

        ' The timer restarts even if the pick leaves _CurrentItem Nothing; DrawInformation then
        ' retries on the next paint.
        _QuoteTime = Date.Now

        Select Case My.Settings.AdditionalQuotes.ToLower

            Case "none"
                _CurrentItem = Program.RandomQuote

            Case "all" ' Any item
                If My.Settings.QuoteFormat.ToLower = "events or words only" Then
                    ' The upper bound of Next is exclusive, so 0 to 1 leaves out quotes (case 2).
                    RandomQuoteType = _MyRandom.Next(0, 2)
                Else
                    RandomQuoteType = _MyRandom.Next(0, 3)
                End If
                Select Case RandomQuoteType
                    Case 0
                        _CurrentItem = Program.RandomEvent
                        Return
                    Case 1
                        _CurrentItem = Program.RandomWord
                        Return
                    Case 2
                        _CurrentItem = Program.RandomQuote
                        Return
                End Select

            Case "word definitions" ' Word or basic definitions
                ' In "events or words only" the mix never includes quotes.
                If My.Settings.QuoteFormat.ToLower = "events or words only" Then
                    _CurrentItem = Program.RandomWord
                Else
                    RandomQuoteType = _MyRandom.Next(0, 2)
                    Select Case RandomQuoteType
                        Case 0
                            _CurrentItem = Program.RandomWord
                        Case 1
                            _CurrentItem = Program.RandomQuote
                    End Select
                End If

            Case "world events" ' Only date-driven events
                If My.Settings.QuoteFormat.ToLower = "events or words only" Then
                    _CurrentItem = Program.RandomEvent
                Else
                    RandomQuoteType = _MyRandom.Next(0, 2)
                    Select Case RandomQuoteType
                        Case 0
                            _CurrentItem = Program.RandomEvent
                        Case 1
                            _CurrentItem = Program.RandomQuote
                    End Select
                End If

            Case Else ' Safe default to old quotes for non-mixed modes
                _CurrentItem = Program.RandomQuote

        End Select

    End Sub

    Private Function GetTime() As String

        Dim truetime As DateTime = DateTime.Now()

        ' 24-hour clock with the hour unpadded, e.g. 9:05 or 14:30.
        If truetime.Minute < 10 Then
            Return String.Format("{0}:0{1}", truetime.Hour, truetime.Minute)
        Else
            Return String.Format("{0}:{1}", truetime.Hour, truetime.Minute)
        End If

    End Function

    Private Function GetDayName() As String
        ' This is the enum member name, so it is always English.
        Return DateTime.Now.DayOfWeek.ToString
    End Function

    Private Function GetDayNumber() As String

        ' Always two digits, e.g. "07".
        If DateTime.Now.Day < 10 Then
            Return String.Format("0{0}", DateTime.Now.Day)
        Else
            Return DateTime.Now.Day.ToString
        End If

    End Function

    Private Function GetMonth() As String

        Dim currentMonth As String = ""

        ' English names regardless of culture; Lowercase changes only the case.
        Select Case DateTime.Now.Month
            Case 1
                currentMonth = "January"
            Case 2
                currentMonth = "February"
            Case 3
                currentMonth = "March"
            Case 4
                currentMonth = "April"
            Case 5
                currentMonth = "May"
            Case 6
                currentMonth = "June"
            Case 7
                currentMonth = "July"
            Case 8
                currentMonth = "August"
            Case 9
                currentMonth = "September"
            Case 10
                currentMonth = "October"
            Case 11
                currentMonth = "November"
            Case 12
                currentMonth = "December"
        End Select

        Return currentMonth

    End Function

End Class
End Namespace
