Imports System.IO
Imports System.Drawing.Text
Imports System.Collections.Specialized
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.Text

Namespace Forms
''' <summary>
''' Configure program options here.
''' </summary>
''' <remarks>
''' These options will get saved between program executions.
''' </remarks>
Public Class ConfigForm


#Region "Events"
    Public Sub New()

        InitializeComponent()

        LoadSettings()
        txtHelp.Text = My.Resources.Help
        lblVersion.Text = My.Application.Info.Version.ToString
        Application.EnableVisualStyles()
    End Sub

    ''' <summary>
    ''' Close no matter what
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Nothing from the form is saved here, though a Reset already made stays saved.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reset back to default options
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        Dim sb As New StringBuilder
        sb.Append("Are you sure you want to reset to default values (changes are instant)?")
        sb.AppendLine()
        sb.Append("(current saved directories and custom quotes will be retained)")
        sb.AppendLine()

        If MessageBox.Show(sb.ToString(), "ValtaVan.Collage", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            ' References to the folder and quote collections are taken before Reset so they can be
            ' written back. Every other option returns to its default and is saved at once, so
            ' Cancel afterwards does not undo it.
            Dim SavedPhotoPaths As StringCollection = My.Settings.PhotoPaths
            Dim SavedCustomQuotes As StringCollection = My.Settings.CustomQuotes

            My.Settings.Reset()

            My.Settings.PhotoPaths = SavedPhotoPaths
            My.Settings.CustomQuotes = SavedCustomQuotes
            My.Settings.Save()
            ' The controls are refilled from the reset values. LoadSettings clears each list
            ' before adding to it, so calling it a second time does not duplicate fonts or
            ' colours.
            LoadSettings()
        End If

    End Sub

    ''' <summary>
    ''' Save options and update program settings
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        With My.Settings        ''just to make it easier
            'update settings with all the options here
            .BarDrawFormat = cbDisplay.Text
            .CaptionFormat = cbCaptionFormat.Text
            .QuoteFormat = cbQuote.Text
            .AdditionalQuotes = cbAdditionalTypes.Text
            .Lowercase = chbUseLowercase.Checked
            .BoldCaptions = chbBoldCaption.Checked
            .ShowClock = chbShowClock.Checked
            .DimScreen = chbDimScreen.Checked
            .AllBlacksMode = chbAllBlacks.Checked
            .DateTimeFormat = txtDateTimeFormat.Text
            .Interval = CInt(Fix(nudInterval.Value))
            .BarOpacity = CInt(Fix(nudOpacity.Value))
            .InfoInterval = CInt(Fix(nudInfoInterval.Value))
            .PercentQuotes = CInt(Fix(nudPercentQuotes.Value))
            .PercentWords = CInt(Fix(nudPercentWords.Value))
            .SidebarPosition = cbSidebarPosition.Text


            .SidebarColor = cbSidebarColor.Text
            .SidebarDateFontColor = cbSidebarDateColor.Text
            .SidebarInfoFontColor = cbSidebarInfoColor.Text
            .PhotoCaptionColor = cbPhotoCaptionColor.Text
            .PhotoBackgroundColor = cbPhotoBackColor.Text

            ' The collection is Nothing until it has been saved once.
            If .PhotoPaths Is Nothing Then
                .PhotoPaths = New StringCollection
            End If
            .PhotoPaths.Clear()
            For Each line As String In txtDirectories.Lines
                ' Blank or whitespace-only lines are dropped, but kept lines are stored untrimmed.
                ' "C:\Photos", "  ", "D:\Pics" becomes two entries.
                If line.Trim <> "" Then
                    .PhotoPaths.Add(line)
                End If
            Next

            If .CustomQuotes Is Nothing Then
                .CustomQuotes = New StringCollection
            End If

            .CustomQuotes.Clear()
            For Each line As String In txtQuotes.Lines
                If line.Trim <> "" Then
                    .CustomQuotes.Add(line)
                End If
            Next

            .CaptionFont = cbFontPhoto.Text
            .SidebarFont = cbFontSidebar.Text
            .SidebarDateFont = cbFontSidebarDate.Text

            .CaptionSize = CInt(nudFontPhotoSize.Value)
            .SidebarSize = CInt(nudFontSidebarSize.Value)
            .SidebarDateSize = CInt(nudFontSidebarDateSize.Value)

            'save settings and close
            .Save()
        End With

        Me.Close()

    End Sub

    ''' <summary>
    ''' Updates label for quotes
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Just to reduce the amount of confusion with user to know how many quotes will be shown</remarks>
    Private Sub nudPercentQuotes_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudPercentQuotes.ValueChanged
        If nudPercentQuotes.Value = 100 Then
            lblQuote.Text = "Percentage of Quotes (All quotes will be used):"
        Else
            ' For example, 25% of 200 quotes gives 200 * 25 / 100 = 50. Fix drops fractions, so 33% of
            ' 10 quotes shows 3. This also runs during LoadSettings whenever the saved value is
            ' not 100, so Program.Quotes must already be filled.
            Dim percent As Double = CInt(Fix(nudPercentQuotes.Value))
            Dim count As Integer = CInt(Fix(Program.Quotes.Count * percent / 100))
            lblQuote.Text = String.Format("Percentage of Quotes ({0} quotes will be used):", count)
        End If
    End Sub

    Private Sub nudPercentWords_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudPercentWords.ValueChanged
        If nudPercentWords.Value = 100 Then
            lblWord.Text = "Percentage of Word Definitions (All words will be used):"
        Else
            ' Same sum as for quotes. 10% of 45 words is 4.5, shown as 4.
            Dim percent As Double = CInt(Fix(nudPercentWords.Value))
            Dim count As Integer = CInt(Fix(Program.Words.Count * percent / 100))
            lblWord.Text = String.Format("Percentage of Word Definitions ({0} words will be used):", count)
        End If
    End Sub

    ''' <summary>
    ''' Fix conflict with minimum/max of infointerval/interval of photo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>Now changes the minimum of infointerval when you change photo interval</remarks>
    Private Sub nudInterval_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nudInterval.ValueChanged
        ' Raising Minimum above the current value also raises nudInfoInterval.Value, so the info
        ' text never changes faster than the photos. With the photo interval at 8 and the info
        ' interval at 5, the info interval becomes 8.
        nudInfoInterval.Minimum = nudInterval.Value
    End Sub
#End Region

    Private Sub LoadSettings()
        With My.Settings        'just again to make it easier
            'load up settings and quotes
            cbDisplay.Text = .BarDrawFormat
            cbCaptionFormat.Text = .CaptionFormat
            cbQuote.Text = .QuoteFormat
            cbAdditionalTypes.Text = .AdditionalQuotes
            chbUseLowercase.Checked = .Lowercase
            chbBoldCaption.Checked = .BoldCaptions
            chbShowClock.Checked = .ShowClock
            chbDimScreen.Checked = .DimScreen
            chbAllBlacks.Checked = .AllBlacksMode
            cbSidebarPosition.Text = .SidebarPosition

            txtDateTimeFormat.Text = .DateTimeFormat
            ' Saved values must lie within the designer ranges (opacity 1-255, percentages 1-100,
            ' caption size 6-14, sidebar size 6-60). Only InfoInterval is guarded against a value
            ' outside its range.
            nudInterval.Value = .Interval
            nudOpacity.Value = .BarOpacity
            nudPercentQuotes.Value = .PercentQuotes
            nudPercentWords.Value = .PercentWords
            Try
                ' nudInterval was set first, and its ValueChanged handler raised this control's
                ' Minimum to the photo interval. A saved InfoInterval below that minimum or above
                ' 60 throws here and is ignored, leaving the control's current value.
                nudInfoInterval.Value = .InfoInterval
            Catch ex As Exception
                'incase infointerval is set higher than the maximum value
            End Try

            'photo paths and quotes as stringcollections
            Try
                txtDirectories.Text = ""
                If .PhotoPaths IsNot Nothing Then
                    For Each path As String In .PhotoPaths
                        txtDirectories.Text &= path & Environment.NewLine
                    Next
                    ' Trim removes the newline added after the last entry.
                    txtDirectories.Text = txtDirectories.Text.Trim
                Else
                    txtDirectories.Text = ""
                End If
            Catch ex As Exception       'just in case theres an error
                txtDirectories.Text = ""
            End Try


            Try
                txtQuotes.Text = ""
                If .CustomQuotes IsNot Nothing Then
                    For Each quote As String In .CustomQuotes
                        txtQuotes.Text &= quote & Environment.NewLine
                    Next
                    txtQuotes.Text = txtQuotes.Text.Trim
                Else
                    txtQuotes.Text = ""
                End If
            Catch ex As Exception       'again just in case theres an error
                txtQuotes.Text = ""
            End Try

            Dim Installed As New InstalledFontCollection
            Dim myFontArray() As FontFamily = Installed.Families()

            'fill in the comboboxes with fonts to choose from
            cbFontPhoto.Items.Clear()
            cbFontSidebar.Items.Clear()
            cbFontSidebarDate.Items.Clear()
            For i As Integer = 0 To myFontArray.Length - 1
                cbFontPhoto.Items.Add(myFontArray(i).Name)
                cbFontSidebar.Items.Add(myFontArray(i).Name)
                cbFontSidebarDate.Items.Add(myFontArray(i).Name)
            Next

            'select the user saved choices
            cbFontPhoto.Text = .CaptionFont
            cbFontSidebar.Text = .SidebarFont
            cbFontSidebarDate.Text = .SidebarDateFont

            nudFontPhotoSize.Value = .CaptionSize
            nudFontSidebarSize.Value = .SidebarSize
            nudFontSidebarDateSize.Value = .SidebarDateSize

            cbSidebarColor.Items.Clear()
            cbSidebarDateColor.Items.Clear()
            cbSidebarInfoColor.Items.Clear()
            cbPhotoCaptionColor.Items.Clear()
            cbPhotoBackColor.Items.Clear()

            cbSidebarColor.Items.AddRange(GetColors())
            cbSidebarDateColor.Items.AddRange(GetColors())
            cbSidebarInfoColor.Items.AddRange(GetColors())
            cbPhotoCaptionColor.Items.AddRange(GetColors())
            cbPhotoBackColor.Items.AddRange(GetColors())

            ' Colour lists are filled just above for the same reason; a saved name must be one of
            ' the KnownColor names returned by GetColors.
            cbSidebarColor.Text = .SidebarColor
            cbSidebarDateColor.Text = .SidebarDateFontColor
            cbSidebarInfoColor.Text = .SidebarInfoFontColor
            cbPhotoCaptionColor.Text = .PhotoCaptionColor
            cbPhotoBackColor.Text = .PhotoBackgroundColor
        End With
    End Sub

    Private Function GetColors() As String()
        'Loop through all enums of KnownColor and get their names
        'that correspond to actual colors(after Transparent), not default ones like Control, etc.
        Dim colors As New List(Of String)
        Dim enumitem As String
        Dim itemColor As System.Drawing.KnownColor
        For Each enumitem In [Enum].GetNames(GetType(System.Drawing.KnownColor))
            itemColor = DirectCast([Enum].Parse(GetType(System.Drawing.KnownColor), enumitem), System.Drawing.KnownColor)
            If itemColor > System.Drawing.KnownColor.Transparent Then
                colors.Add(enumitem)
            End If
        Next

        Return colors.ToArray
    End Function

End Class
End Namespace
