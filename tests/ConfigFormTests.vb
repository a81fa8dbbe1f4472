Imports ValtaVan.Media.Collage.Forms

''' <summary>
''' Inherits SettingsTest, so each test may change and save settings freely and finds them put back
''' afterwards. Each test opens the real form and drives it only through its named controls.
''' </summary>
Public Class ConfigFormTests
    Inherits SettingsTest

    ''' <summary>
    ''' Searches every nested container, not just the top level, and takes the first match. A name
    ''' that matches nothing fails at (0) with an index error, and a control of another type fails
    ''' the DirectCast, so a renamed or retyped control breaks the test here rather than at an
    ''' assert.
    ''' </summary>
    Private Shared Function Find(Of T As Control)(Form As Form, Name As String) As T
        Return DirectCast(Form.Controls.Find(Name, True)(0), T)
    End Function

    ' As /c opens it: every source loaded first.
    Private Shared Function OpenForm() As ConfigForm
        ' True loads all four lists whatever the settings say, as the last row of
        ' ProgramTests.ReadAllData_LoadsWhatTheSettingsChoose shows. The percent labels read these
        ' counts.
        Program.ReadAllData(True)
        Dim Form As New ConfigForm
        Form.Show()
        ' Runs the messages queued by Show, so the form has finished showing before a test reads
        ' or sets its controls.
        Application.DoEvents()
        Return Form
    End Function

    ''' <summary>
    ''' PerformClick on Reset does not return until its modal question closes, so the answer has to
    ''' come from a Timer. Its Tick runs inside the modal message loop. It polls every 200 ms until
    ''' a form with that title is open.
    ''' </summary>
    Private Shared Sub AnswerResetBox(Answer As DialogResult)
        Dim Answerer As New Timer With {.Interval = 200}
        AddHandler Answerer.Tick,
            Sub()
                Dim Box As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(Open) Open.Text = "ValtaVan.Collage")
                If Box IsNot Nothing Then
                    Answerer.Stop()
                    ' Setting DialogResult on a form shown modally closes it and hands that value
                    ' back to the code that showed it.
                    Box.DialogResult = Answer
                End If
            End Sub
        Answerer.Start()
    End Sub

    <Fact>
    Public Sub Open_ShowsFiveTabsHelpVersionAndAboutImage()
        Using Form As ConfigForm = OpenForm()
            Assert.Equal(5, Find(Of TabControl)(Form, "tabMain").TabPages.Count)
            Assert.Equal(My.Resources.Help.Replace(vbCr, ""), Find(Of TextBox)(Form, "txtHelp").Text.Replace(vbCr, ""))
            Assert.Equal(GetType(ConfigForm).Assembly.GetName().Version.ToString, Find(Of Label)(Form, "lblVersion").Text)
            Assert.NotNull(Find(Of TabPage)(Form, "tpAbout").BackgroundImage)
        End Using
    End Sub

    <Fact>
    Public Sub Save_StoresFoldersQuotesAndOptions_AndTheNextOpenShowsThem()
        Using Form As ConfigForm = OpenForm()
            ' The middle line of spaces must be dropped on save, as the two-entry assert on
            ' PhotoPaths expects.
            Find(Of TextBox)(Form, "txtDirectories").Text = "/photos/one" & vbCrLf & "  " & vbCrLf & "/photos/two"
            Find(Of TextBox)(Form, "txtQuotes").Text = "Carpe diem|Horace" & vbCrLf & "No author"
            Find(Of ComboBox)(Form, "cbQuote").Text = "Custom Quotes"
            Find(Of ComboBox)(Form, "cbSidebarPosition").Text = "Left"
            Find(Of CheckBox)(Form, "chbAllBlacks").Checked = True
            Find(Of NumericUpDown)(Form, "nudInterval").Value = 7
            Find(Of Button)(Form, "btnSave").PerformClick()
            Assert.False(Form.Visible)
        End Using

        ' Reload discards the in-memory values and reads the stored ones, so these asserts prove
        ' the values were written, not just held.
        My.Settings.Reload()
        Assert.Equal({"/photos/one", "/photos/two"}, My.Settings.PhotoPaths.Cast(Of String))
        Assert.Equal({"Carpe diem|Horace", "No author"}, My.Settings.CustomQuotes.Cast(Of String))
        Assert.Equal("Custom Quotes", My.Settings.QuoteFormat)
        Assert.True(My.Settings.AllBlacksMode)
        Assert.Equal(7, My.Settings.Interval)

        Using Form As ConfigForm = OpenForm()
            ' The saved folders come back one per line joined with Environment.NewLine, and the
            ' blank line is gone.
            Assert.Equal("/photos/one" & Environment.NewLine & "/photos/two", Find(Of TextBox)(Form, "txtDirectories").Text)
            Assert.Equal("Left", Find(Of ComboBox)(Form, "cbSidebarPosition").Text)
            Assert.Equal(7D, Find(Of NumericUpDown)(Form, "nudInterval").Value)
        End Using
    End Sub

    <Fact>
    Public Sub Reset_KeepsFoldersAndCustomQuotes_RestoresEveryOtherDefault()
        ' Saved before the form opens, so the form starts from these non-default values.
        My.Settings.PhotoPaths = Lines("/photos/kept")
        My.Settings.CustomQuotes = Lines("Kept|Me")
        My.Settings.Interval = 9
        My.Settings.SidebarColor = "Red"
        My.Settings.Save()

        Using Form As ConfigForm = OpenForm()
            ' The timer must be armed before the click, since the click blocks until the box is
            ' answered.
            AnswerResetBox(DialogResult.Yes)
            Find(Of Button)(Form, "btnReset").PerformClick()
            ' 3 is the default Interval. Reset both stores the default and shows it in the open
            ' form at once; the changed Interval of 9 is not kept.
            Assert.Equal(3D, Find(Of NumericUpDown)(Form, "nudInterval").Value)
        End Using

        My.Settings.Reload()
        Assert.Equal(3, My.Settings.Interval)
        Assert.Equal("Black", My.Settings.SidebarColor)
        Assert.Equal({"/photos/kept"}, My.Settings.PhotoPaths.Cast(Of String))
        Assert.Equal({"Kept|Me"}, My.Settings.CustomQuotes.Cast(Of String))
    End Sub

    <Fact>
    Public Sub Cancel_ClosesWithoutSaving()
        My.Settings.PhotoPaths = Lines("/photos/before")
        My.Settings.Save()

        Using Form As ConfigForm = OpenForm()
            Find(Of TextBox)(Form, "txtDirectories").Text = "/photos/after"
            ' Cancel hides the form as Save does; the reload below shows that the edited folder
            ' was not stored.
            Find(Of Button)(Form, "btnCancel").PerformClick()
            Assert.False(Form.Visible)
        End Using

        My.Settings.Reload()
        Assert.Equal({"/photos/before"}, My.Settings.PhotoPaths.Cast(Of String))
    End Sub

    <Fact>
    Public Sub PercentLabelsCountTheLoadedItems_AndThePhotoIntervalRaisesTheInfoMinimum()
        Using Form As ConfigForm = OpenForm()
            Find(Of NumericUpDown)(Form, "nudPercentQuotes").Value = 50
            Find(Of NumericUpDown)(Form, "nudPercentWords").Value = 50
            Find(Of NumericUpDown)(Form, "nudInfoInterval").Value = 5
            ' Raising the photo interval to 8 pulls the info interval from 5 up to 8. The info
            ' interval is never left below the photo interval.
            Find(Of NumericUpDown)(Form, "nudInterval").Value = 8

            ' The label counts half the loaded list with integer division; for example, 101 quotes
            ' at 50 percent gives 50.
            Assert.Equal(String.Format("Percentage of Quotes ({0} quotes will be used):", Program.Quotes.Count \ 2), Find(Of Label)(Form, "lblQuote").Text)
            Assert.Equal(String.Format("Percentage of Word Definitions ({0} words will be used):", Program.Words.Count \ 2), Find(Of Label)(Form, "lblWord").Text)
            Assert.Equal(8D, Find(Of NumericUpDown)(Form, "nudInfoInterval").Value)
        End Using
    End Sub

End Class
