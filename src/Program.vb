' Entry point of a quote-displaying screensaver that can also run as a desktop window or open a
' settings dialog, picked from the first command-line argument or, with none, from whether the
' executable ends in ".SCR". Before any form is shown, ReadAllData fills the shared Quotes,
' CustomQuotes, Words and Events lists from resources and settings, shuffles Words and Quotes, and
' then computes ceilings that limit later random picks. The RandomQuote, RandomWord and
' RandomEvent properties read those lists, so they return meaningful results only after
' ReadAllData has run. One shared Random instance drives both the shuffling and the picking.
Imports System.Windows.Forms
Imports ValtaVan.Media.Collage.Forms
Imports ValtaVan.Media.Collage.Models
Imports ValtaVan.Media.Collage.Classes


Friend NotInheritable Class Program

    ''' <summary>
    ''' Exclusive upper bounds on the indexes that RandomQuote and RandomWord may pick.
    ''' ConfigureCeilings sets them, and they stay 0 until it runs.
    ''' </summary>
    Private Shared _QuoteCeiling As Integer
    Private Shared _WordsCeiling As Integer


    ''' <summary>
    ''' Main sets this from the executable's extension, and ShowDesktopApp and ShowScreenSaver then
    ''' overwrite it with the mode actually launched.
    ''' </summary>
    Private Shared _RunningAsScreensaver As Boolean
    Public Shared ReadOnly Property RunningAsScreensaver() As Boolean
        Get
            Return _RunningAsScreensaver
        End Get
    End Property

    ''' <summary>
    ''' Each list property hands out the list instance itself, so callers add to and reorder the
    ''' same shared data that the Read methods fill.
    ''' </summary>
    Private Shared _Quotes As New List(Of DisplayItem)
    Public Shared ReadOnly Property Quotes() As List(Of DisplayItem)
        Get
            Return _Quotes
        End Get
    End Property

    Private Shared _CustomQuotes As New List(Of DisplayItem)
    Public Shared ReadOnly Property CustomQuotes() As List(Of DisplayItem)
        Get
            Return _CustomQuotes
        End Get
    End Property

    Private Shared _Words As New List(Of DisplayItem)
    Public Shared ReadOnly Property Words() As List(Of DisplayItem)
        Get
            Return _Words
        End Get
    End Property

    Private Shared _Events As New List(Of DisplayItem)
    Public Shared ReadOnly Property Events() As List(Of DisplayItem)
        Get
            Return _Events
        End Get
    End Property

    ''' <summary>
    ''' Shared by ShuffleArray and every Random property, so shuffle order and later picks come from
    ''' one sequence.
    ''' </summary>
    Private Shared _MyRandom As New Random

    Public Shared ReadOnly Property RandomQuote() As DisplayItem
        Get

            'If both quotes and custom quotes exist, choose one randomly,
            'otherwise, use what's available
            Dim nextChoice As Integer = _MyRandom.Next(0, 2)

            ' With no built-in quotes, the custom list is chosen; with no custom quotes, the built-in list is forced.
            If Quotes.Count = 0 Then nextChoice = 0
            ' When both lists are empty this line wins, the built-in branch below finds nothing,
            ' and Nothing is returned.
            If CustomQuotes.Count = 0 Then nextChoice = 1

            'Use custom quote
            If nextChoice = 0 Then
                Dim myIndex As Integer = _MyRandom.Next(0, CustomQuotes.Count)
                Return CustomQuotes(myIndex)
            ElseIf Quotes.Count > 0 Then 'use regular quote
                ' Only the first _QuoteCeiling entries of the already shuffled list can be chosen.
                ' With 200 quotes at 25%, the pick comes from indexes 0 through 49.
                Dim myIndex As Integer = _MyRandom.Next(0, _QuoteCeiling)
                Return Quotes(myIndex)
            End If

            'Couldn't find a quote to return
            Return Nothing

        End Get
    End Property


    Public Shared ReadOnly Property RandomWord() As DisplayItem
        Get
            If Words.Count > 0 Then

                ' Limited by _WordsCeiling in the same way as built-in quotes. Because the list
                ' was shuffled first, the eligible subset is a random sample of the whole library.
                Dim myIndex As Integer = _MyRandom.Next(0, _WordsCeiling)
                Return Words(myIndex)
            Else
                Return Nothing
            End If

        End Get
    End Property

    Public Shared ReadOnly Property RandomEvent() As DisplayItem
        Get

            If Events.Count > 0 Then


                ' The match ignores the year, so every loaded event with today's day and month
                ' qualifies, whatever year it happened.
                Dim todaysEvents As List(Of DisplayItem) = Events.FindAll(Function(dItem As DisplayItem) (dItem.Day = DateTime.Now.Day AndAlso dItem.Month = DateTime.Now.Month))

                If todaysEvents.Count = 0 Then Return Nothing

                Dim myIndex As Integer = _MyRandom.Next(0, todaysEvents.Count)
                Return todaysEvents(myIndex)
            Else
                Return Nothing
            End If

        End Get
    End Property


    Private Sub New()

    End Sub

    <STAThread()> _
    Public Shared Sub Main(ByVal args As String())

        If args.Length > 0 Then


            ' Only the first two characters are compared after lowercasing and trimming, so "/S"
            ' and "/s:123" both select the screensaver case.
            Dim command As String = args(0).ToLower.Trim.Substring(0, 2)
            Select Case command

                Case "/c"
                    ' Settings mode loads every source regardless of the saved format choices.
                    ReadAllData(True)
                    Dim settingsForm As New ConfigForm
                    settingsForm.ShowDialog()

                Case "/p"

                Case "/d"
                    ShowDesktopApp()

                Case "/s"
                    ShowScreenSaver()

                Case Else
                    MessageBox.Show("Invalid command line argument :" & command, "Invalid Command Line Argument", MessageBoxButtons.OK, MessageBoxIcon.Error)

            End Select

        Else

            'no command line arguments.
            'let's see if we're being runned as a screensaver.. If so, show it
            _RunningAsScreensaver = Application.ExecutablePath.ToUpper.EndsWith(".SCR")

            ' No-argument launches take the screensaver path only when the running file has the
            ' .SCR extension, and otherwise open the desktop window.
            If RunningAsScreensaver Then
                ShowScreenSaver()
            Else
                'show it as a normal desktop app
                ShowDesktopApp()
            End If

        End If


    End Sub

    Private Shared Sub ShowDesktopApp()

        ReadAllData(False)

        _RunningAsScreensaver = False

        Dim selectedScreen As Screen = Nothing

        ' With several monitors the user picks one. Cancelling leaves selectedScreen as Nothing,
        ' so no form is shown and Main returns.
        If (Screen.AllScreens.Length > 1) Then


            Dim screenSelector As New ScreenSelectorForm

            If screenSelector.ShowDialog() = DialogResult.OK Then
                selectedScreen = screenSelector.SelectedScreen
            End If

        Else
            selectedScreen = Screen.PrimaryScreen
        End If


        If selectedScreen IsNot Nothing Then


            Dim dPhotoQueue As New PhotoQueue

            Dim screenSaverForm As ScreenSaverForm = New ScreenSaverForm(selectedScreen, dPhotoQueue)

            ' Init is called before Application.Run, so the form is set up before its message loop
            ' starts.
            screenSaverForm.Init()

            Application.Run(screenSaverForm)


        End If

    End Sub

    Private Shared Sub ShowScreenSaver()

        ReadAllData(False)

        _RunningAsScreensaver = True

        'We want to share this photo queue across multiple forms, so that no photos will be repeated
        Dim sharedPhotoQueue As New PhotoQueue

        ' One form per monitor, all drawing from the same queue.
        For Each myScreen As Screen In Screen.AllScreens

            Dim mainForm As New ScreenSaverForm(myScreen, sharedPhotoQueue)
            mainForm.Init()
            mainForm.Show()

        Next

        ' This message loop is not tied to any one form, so closing a single monitor's form does
        ' not end it.
        Application.Run()

    End Sub


    ''' <summary>
    ''' ForceReadAll ignores the QuoteFormat and AdditionalQuotes settings and loads everything.
    ''' Either way, the shuffle and ceilings run afterwards over whatever was loaded.
    ''' </summary>
    Public Shared Sub ReadAllData(ByVal ForceReadAll As Boolean)

        If ForceReadAll Then
            ReadBuiltInQuoteData() 'fills the _quotes array with the built in quotes and stuffs
            ReadCustomQuoteData()
            ReadWordLibrary()
            ReadEvents()
        Else
            ' The "none" case leaves the method before the shuffle and ceiling steps, so both
            ' ceilings stay 0.
            Select Case My.Settings.QuoteFormat.ToLower
                Case "none"
                    Exit Sub
                Case "all quotes"
                    ReadBuiltInQuoteData() 'fills the _quotes array with the built in quotes
                    ReadCustomQuoteData()
                Case "built-in quotes"
                    ReadBuiltInQuoteData() 'fills the _quotes array with the built in quotes and stuffs
                Case "custom quotes"
                    ReadCustomQuoteData()
                Case "events or words only"

                Case Else

            End Select

            Select Case My.Settings.AdditionalQuotes.ToLower
                Case "none"

                Case "all"
                    ReadWordLibrary()
                    ReadEvents()
                Case "word definitions"
                    ReadWordLibrary()
                Case "world events"
                    ReadEvents()
            End Select
        End If


        ' Events and CustomQuotes are left in file order, because their random properties pick
        ' from the full list or today's subset without a ceiling.
        ShuffleArray(Words)
        ShuffleArray(Quotes)

        ' This runs after loading and shuffling because the ceilings are percentages of the final
        ' list sizes.
        ConfigureCeilings()
    End Sub

    Public Shared Sub ReadCustomQuoteData()

        If My.Settings.CustomQuotes Is Nothing Then Exit Sub

        For Each myLine As String In My.Settings.CustomQuotes
            Dim myItem As New DisplayItem
            ' Each setting line is "quote|author", and the author part is optional. In the quote
            ' text, both "ý" and ">" become line breaks.
            Dim myArray As String() = myLine.Split("|"c)
            myItem.TopText = myArray(0)
            myItem.TopText = myItem.TopText.Replace("ý", Environment.NewLine)
            myItem.TopText = myItem.TopText.Replace(">", Environment.NewLine)
            If myArray.Length >= 2 Then myItem.BottomText = myArray(1)

            'make sure top text has quotes
            If Not myItem.TopText.StartsWith(ControlChars.Quote) Then
                myItem.TopText = ControlChars.Quote & myItem.TopText
            End If
            If Not myItem.TopText.EndsWith(ControlChars.Quote) Then
                myItem.TopText = myItem.TopText & ControlChars.Quote
            End If

            ' The quote wrapping above can leave doubled quote marks, which collapse to one here.
            ' For example, Hi becomes "Hi", while "Hi" is left as it was.
            myItem.TopText = myItem.TopText.Replace(ControlChars.Quote & ControlChars.Quote, ControlChars.Quote)
            myItem.BottomText = myItem.BottomText.Replace(ControlChars.Quote & ControlChars.Quote, ControlChars.Quote)

            CustomQuotes.Add(myItem)
        Next

    End Sub

    Public Shared Sub ReadWordLibrary()

        ' The text is split into lines on LF and CRLF, and blank lines are dropped.
        Dim WordData() As String = My.Resources.Words.Split(New String() {vbLf, vbCrLf}, StringSplitOptions.RemoveEmptyEntries)

        For Each myWord As String In WordData
            Dim myItem As New DisplayItem
            Dim myArray As String() = myWord.Split("|"c)
            ' Fields are pipe-separated. Field 0 becomes the top text and field 2 the bottom text,
            ' and field 1 is not read.
            myItem.BottomText = myArray(2)
            myItem.TopText = myArray(0)
            myItem.TopText = myItem.TopText.Replace("ý", Environment.NewLine)

            'make sure top text has quotes
            If Not myItem.TopText.StartsWith(ControlChars.Quote) Then
                myItem.TopText = ControlChars.Quote & myItem.TopText
            End If
            If Not myItem.TopText.EndsWith(ControlChars.Quote) Then
                myItem.TopText = myItem.TopText & ControlChars.Quote
            End If

            ' The prefix is added after quote wrapping, so the result reads word of the day:, a
            ' line break, and then "term".
            myItem.TopText = String.Format("word of the day:{0}{1}", Environment.NewLine, myItem.TopText)
            myItem.TopText = myItem.TopText.Replace(ControlChars.Quote & ControlChars.Quote, ControlChars.Quote)
            Words.Add(myItem)
        Next

    End Sub

    Public Shared Sub ReadEvents()

        Dim myEvents() As String = My.Resources.Events.Split(New String() {vbLf, vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        For Each myEvent As String In myEvents
            Dim myItem As New DisplayItem
            ' Fields are tab-separated in the order day, month, year, text. A field that fails to
            ' parse leaves its value at 0.
            Dim myArray As String() = myEvent.Split(ControlChars.Tab)
            Dim Day, Month, Year As Int32

            Int32.TryParse(myArray(0), Day)
            Int32.TryParse(myArray(1), Month)
            Int32.TryParse(myArray(2), Year)

            myItem.Day = Day
            myItem.Month = Month
            myItem.Year = Year
            myItem.BottomText = myArray(3)
            myItem.BottomText = myItem.BottomText.Replace("ý", Environment.NewLine)

            If Not myItem.BottomText.StartsWith(ControlChars.Quote) Then
                myItem.BottomText = ControlChars.Quote & myItem.BottomText
            End If
            If Not myItem.BottomText.EndsWith(ControlChars.Quote) Then
                myItem.BottomText = myItem.BottomText & ControlChars.Quote
            End If

            Dim YearString As String
            ' Negative years mean BC. For example, -44 is shown as "44 BC".
            If Year < 0 Then
                Year = Math.Abs(Year)
                YearString = String.Format("{0} BC", Year)
            Else
                YearString = Year.ToString
            End If


            myItem.BottomText = myItem.BottomText.Replace(ControlChars.Quote & ControlChars.Quote, ControlChars.Quote)
            ' Yields text such as "Rome founded" [in the year 753 BC], with "on this day..." as
            ' the heading.
            myItem.BottomText = String.Format("{1} [in the year {0}]", YearString, myItem.BottomText)
            myItem.TopText = "on this day..."

            Events.Add(myItem)
        Next

    End Sub

    Public Shared Sub ReadBuiltInQuoteData()

        Dim QuoteArray() As String = My.Resources.Quotes.Split(New String() {vbLf, vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        For Each myQuote As String In QuoteArray

            Dim myItem As New DisplayItem

            ' Tab-separated fields: quote text, then author.
            Dim myArray As String() = myQuote.Split(ControlChars.Tab)

            myItem.TopText = myArray(0)
            myItem.TopText = myItem.TopText.Replace("ý", Environment.NewLine)
            myItem.BottomText = myArray(1)


            'make sure top text has quotes
            If Not myItem.TopText.StartsWith(ControlChars.Quote) Then
                myItem.TopText = ControlChars.Quote & myItem.TopText
            End If
            If Not myItem.TopText.EndsWith(ControlChars.Quote) Then
                myItem.TopText = myItem.TopText & ControlChars.Quote
            End If

            myItem.TopText = myItem.TopText.Replace(ControlChars.Quote & ControlChars.Quote, ControlChars.Quote)
            myItem.BottomText = myItem.BottomText.Replace(ControlChars.Quote & ControlChars.Quote, ControlChars.Quote)

            Quotes.Add(myItem)

        Next

    End Sub

    ''' <summary>
    ''' Each position except the last is swapped with a randomly chosen different position. The
    ''' SyncLock guards against other code locking the same list during the swaps.
    ''' </summary>
    Private Shared Sub ShuffleArray(ByVal MyArray As List(Of DisplayItem))
        SyncLock MyArray


            Dim upperBound As Integer = MyArray.Count - 1

            Dim secondItemIndex As Integer = 0, tmpItem As DisplayItem

            ' The loop only runs when the list has at least two items, so the retry below always
            ' has another index to land on.
            For firstItemIndex As Integer = 0 To upperBound - 1
                'select another item from the array
                secondItemIndex = _MyRandom.Next(0, MyArray.Count)

                'Make sure that the first and second item are different
                While secondItemIndex = firstItemIndex
                    secondItemIndex = _MyRandom.Next(0, MyArray.Count)
                End While

                'Make the swap
                tmpItem = MyArray(firstItemIndex)
                MyArray(firstItemIndex) = MyArray(secondItemIndex)
                MyArray(secondItemIndex) = tmpItem

            Next

        End SyncLock
    End Sub


    Public Shared Sub ConfigureCeilings()

        If My.Settings.PercentQuotes <> 100 Then
            Dim myQuotePercent As Double = My.Settings.PercentQuotes
            ' Fix truncates toward zero. For example, 7 items at 50% gives 3.5, which becomes a
            ' ceiling of 3, so indexes 0 to 2 are eligible.
            _QuoteCeiling = CInt(Fix(Quotes.Count * myQuotePercent / 100))
        Else
            _QuoteCeiling = Quotes.Count
        End If

        If My.Settings.PercentWords <> 100 Then
            Dim myPercent As Double = My.Settings.PercentWords
            _WordsCeiling = CInt(Fix(Words.Count * myPercent / 100))
        Else
            _WordsCeiling = Words.Count
        End If

    End Sub

End Class
