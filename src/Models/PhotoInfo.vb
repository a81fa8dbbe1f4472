' Loads a photo file into a GDI+ bitmap, builds a caption for it, and scales images to a fixed
' frame. The source and working bitmaps are held only through weak references, so the garbage
' collector may reclaim them, and a collected source bitmap is decoded from disk again. ReadImage
' fills the title and date-taken fields from JPEG metadata. GetPhotoCaption reads those fields, so
' a caption is only complete once the source bitmap has been read. Assigning either bitmap
' property disposes the bitmap it replaces.
Imports System.IO
Imports System.Windows.Media.Imaging

Namespace Models
Public Class PhotoInfo

    Private _Caption As String
    Private _MetaCaption As String
    Private _Filename As String
    Private _DateTaken As String

    ''' <summary>
    ''' Both references start empty, so the getters must handle Nothing until a bitmap is loaded or
    ''' assigned.
    ''' </summary>
    Private _SourceBitmap As WeakReference = New WeakReference(Nothing)
    Private _WorkingBitmap As WeakReference = New WeakReference(Nothing)

    Public Property Caption() As String
        Get
            ' The caption is built lazily on first read and kept. If the chosen format yields
            ' Nothing, such as "date" before any metadata was read, it is rebuilt on the next
            ' read.
            If _Caption Is Nothing Then GetPhotoCaption()
            Return _Caption
        End Get
        Set(ByVal value As String)
            _Caption = value
        End Set
    End Property

    Public Property Filename() As String
        Get
            Return _Filename
        End Get
        Set(ByVal value As String)
            _Filename = value
        End Set
    End Property

    Public Property SourceBitmap() As Bitmap
        Get
            ' A collected source bitmap is read from disk again. The target is held before it is
            ' checked, so a collection in between cannot turn it into Nothing.
            Dim Source As Bitmap = _SourceBitmap.Target
            If Source Is Nothing Then
                Try
                    Return ReadImage()
                Catch ex As Exception
                    ' The placeholder is made only under a debugger and is cached like a real
                    ' image. Otherwise an unreadable file gives Nothing.
                    If Debugger.IsAttached Then
                        ' Render a placeholder for a graphic that could not be read
                        Dim MissingBitmap As New Bitmap(240, 240)
                        _SourceBitmap.Target = MissingBitmap
                        Using G As Graphics = Graphics.FromImage(_SourceBitmap.Target)
                            G.Clear(Color.LightPink)
                            G.DrawString(_Filename, New Font("Times New Roman", 8), Brushes.Black, 0, 120)
                            G.DrawString(ex.ToString, New Font("Times New Roman", 8), Brushes.Black, 0, 130)
                        End Using
                        Return MissingBitmap
                    Else
                        Return Nothing
                    End If
                End Try
            End If
            Return Source
        End Get
        Set(ByVal value As Bitmap)
            ReplaceBitmapWeakReference(_SourceBitmap, value)
        End Set
    End Property

    Public Property WorkingBitmap() As Bitmap
        Get
            ' A collected working bitmap is not rebuilt here, unlike the source bitmap.
            If Not _WorkingBitmap.IsAlive Then Return Nothing
            Return _WorkingBitmap.Target
        End Get
        Set(ByVal value As Bitmap)
            ReplaceBitmapWeakReference(_WorkingBitmap, value)
        End Set
    End Property

    Public Sub New(ByVal Filename As String)
        _Filename = Filename
    End Sub

    ''' <summary>
    ''' Scales the source into a Width by Height frame, centred. For a 400x200 source and a 100x100
    ''' frame, ScaleH is 0.25 and ScaleV is 0.5. With CropToFit the scale is 0.5, giving 200x100 at
    ''' HorzOffset -50, so the sides are cut off. Without CropToFit the scale is 0.25, giving 100x50
    ''' at VertOffset 25, leaving bands above and below.
    ''' </summary>
    Public Shared Function ConstrainSize(ByVal SourcePhoto As Bitmap, ByVal Width As Integer, ByVal Height As Integer, ByVal CropToFit As Boolean) As Bitmap
        Dim SWidth As Integer = SourcePhoto.Width
        Dim SHeight As Integer = SourcePhoto.Height
        Dim ScaleH As Single
        Dim ScaleV As Single
        Dim Scale As Single
        Dim VertOffset As Integer = 0
        Dim HorzOffset As Integer = 0

        ScaleH = CSng(Width) / SWidth
        ScaleV = CSng(Height) / SHeight
        ' When ScaleH is the larger scale, the else branch crops instead. A tall image scaled by
        ' width gets a negative VertOffset, so its top and bottom are cut.
        If ScaleV > ScaleH AndAlso CropToFit Then
            ' crop to height
            Scale = ScaleV
            HorzOffset = Fix((Width - SWidth * Scale) / 2)
        Else
            ' crop to width
            Scale = ScaleH
            VertOffset = Fix((Height - SHeight * Scale) / 2)
        End If

        ' Calculate new dimensions
        Dim NewWidth As Integer = Fix((SWidth * Scale))
        Dim NewHeight As Integer = Fix((SHeight * Scale))

        ' 32-bit ARGB, although jpg has no transparency: libgdiplus crashes the process when
        ' RotateFlip turns a bitmap of any other pixel format
        Dim Ret As New Bitmap(Width, Height, Imaging.PixelFormat.Format32bppArgb)
        ' The frame is first cleared to the source's top-left pixel colour, which fills any
        ' uncovered bands.
        Using Drawing As Graphics = Graphics.FromImage(Ret)
            SetDrawingQuality(Drawing)

            ' Erase background
            Drawing.Clear(SourcePhoto.GetPixel(0, 0))

            ' Draw Source Bitmap into New Bitmap
            Drawing.DrawImage(SourcePhoto, New Rectangle(HorzOffset, VertOffset, NewWidth, NewHeight), New Rectangle(0, 0, SWidth, SHeight), GraphicsUnit.Pixel)
        End Using

        Return Ret
    End Function

    Private Sub GetPhotoCaption()
        If Not String.IsNullOrEmpty(_Caption) Then Exit Sub

        ' The setting is matched case-insensitively. An unrecognised value leaves the caption
        ' unchanged. "none" yields a single space, so the property is never Nothing afterwards.
        Select Case My.Settings.CaptionFormat.ToLower
            Case "none"
                _Caption = " "
            Case "date"
                _Caption = _DateTaken
            Case "caption"
                SetCaption()
            Case "caption + date"
                If String.IsNullOrEmpty(_Caption) Then
                    SetCaption()
                End If
                _Caption &= Environment.NewLine
                ' With no caption text the newline is trimmed away, leaving just the date. For
                ' example, Nothing plus a newline trims to "".
                If _Caption.Trim = "" Then _Caption = _Caption.Trim
                _Caption &= _DateTaken

        End Select
    End Sub

    Private Sub SetCaption()
        If Not String.IsNullOrEmpty(_MetaCaption) Then
            _Caption = _MetaCaption
        Else
            Dim intBeginChar As Integer
            Dim intEndChar As Integer
            ' Takes the later of either separator, plus one. With no separator, -1 + 1 gives 0.
            ' For "C:\pics\beach.jpg", the begin index is 8 and the end index is 13, giving
            ' "beach". A name with no dot after the last separator sets no caption.
            intBeginChar = Math.Max(_Filename.LastIndexOf("\"), _Filename.LastIndexOf(Path.DirectorySeparatorChar)) + 1
            intEndChar = _Filename.LastIndexOf(".")
            If (intBeginChar > -1) AndAlso (intBeginChar < intEndChar) AndAlso (intEndChar > -1) Then
                _Caption = _Filename.Substring(intBeginChar, intEndChar - intBeginChar)
            End If
        End If
    End Sub

    Private Function ReadImage() As Bitmap
        Dim FI As New FileInfo(_Filename)

        Dim MyFileStream As FileStream = FI.OpenRead


        Dim LengthOfFile As Integer = CInt(MyFileStream.Length)


        Dim MyFileBuffer(LengthOfFile - 1) As Byte
        MyFileStream.Read(MyFileBuffer, 0, LengthOfFile)

        Try
            ' Reading the buffer left the stream at its end, and the decoder must start from byte
            ' 0.
            MyFileStream.Position = 0
            Dim bdDecoder As New JpegBitmapDecoder(MyFileStream, BitmapCreateOptions.PreservePixelFormat, BitmapCacheOption.Default)

            Dim myBitmapMetadata As BitmapMetadata = DirectCast((bdDecoder.Frames(0).Metadata), BitmapMetadata)
            _MetaCaption = myBitmapMetadata.Title

            ' Any failure, such as a non-JPEG file or a missing date, clears the date. A title
            ' read before the failure is kept.
            Dim DateTaken As DateTime = DateTime.Parse(myBitmapMetadata.DateTaken)

            Try
                ' A format string from the settings that throws falls back to "d MMM yyyy".
                _DateTaken = DateTaken.ToString(My.Settings.DateTimeFormat)
            Catch ex As Exception
                _DateTaken = DateTaken.ToString("d MMM yyyy")
            End Try
        Catch ex As Exception
            _DateTaken = String.Empty
        End Try
        MyFileStream.Close()

        ' Convert the file buffer's contents into an image; GDI+ reads the stream for as long as the
        ' image lives, so the stream is left open
        Dim MyMemoryStream As New MemoryStream(MyFileBuffer)
        ReadImage = Bitmap.FromStream(MyMemoryStream)
        ' libgdiplus keeps EXIF only for an image read from a file, and in the file's byte order, so
        ' it is copied from one, big-endian ("MM") Short values turned to the order GDI+ gives.
        If ReadImage.PropertyIdList.Length = 0 Then
            ' Looks for the EXIF header with the big-endian "MM" marker within the first 64 KiB of
            ' the buffer.
            Dim BigEndian As Boolean = Text.Encoding.ASCII.GetString(MyFileBuffer, 0, Math.Min(LengthOfFile, 65536)).Contains("Exif" & vbNullChar & vbNullChar & "MM")
            Using FileImage As Image = Image.FromFile(_Filename)
                For Each Item As Imaging.PropertyItem In FileImage.PropertyItems
                    ' Type 3 is the EXIF SHORT type. Each two-byte value is swapped in place.
                    If BigEndian AndAlso Item.Type = 3 Then
                        For i As Integer = 0 To Item.Len - 2 Step 2
                            Array.Reverse(Item.Value, i, 2)
                        Next
                    End If
                    ReadImage.SetPropertyItem(Item)
                Next
            End Using
        End If
        ' The caller's returned reference keeps the bitmap alive. The weak reference only caches
        ' it for later reads.
        _SourceBitmap.Target = ReadImage
    End Function
    ''' <summary>
    ''' Disposes the previous bitmap, so callers must not keep using a bitmap after it has been
    ''' replaced.
    ''' </summary>
    Private Sub ReplaceBitmapWeakReference(ByVal weakRef As WeakReference, ByVal newBitmap As Bitmap)
        Dim OldBitmap As Bitmap = weakRef.Target
        If OldBitmap IsNot Nothing Then
            OldBitmap.Dispose()
        End If
        weakRef.Target = newBitmap
    End Sub
    ''' <summary>
    ''' Bicubic interpolation with antialiasing and high-quality compositing, as used by
    ''' ConstrainSize for its resize.
    ''' </summary>
    Public Shared Sub SetDrawingQuality(ByVal g As Graphics)
        g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        g.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
    End Sub

End Class
End Namespace
