Imports ValtaVan.Media.Collage.Models

Public Class ProgramTests
    Inherits SettingsTest

    <Fact>
    Public Sub InfoText_MixesBuiltInAndCustomQuotesWithWordsOfTheDay()
        My.Settings.QuoteFormat = "All Quotes"
        My.Settings.AdditionalQuotes = "Word Definitions"
        My.Settings.CustomQuotes = Lines("Carpe diem|Horace")
        Program.ReadAllData(False)

        Dim Picked As New List(Of Models.DisplayItem)
        For Draw As Integer = 1 To 50
            Picked.Add(Program.RandomQuote)
        Next
        ' DisplayItem does not override Equals, so Contains here matches the very objects held in
        ' Program's lists.
        Assert.Contains(Program.CustomQuotes(0), Picked)
        Assert.Contains(Picked, Function(Item) Program.Quotes.Contains(Item))
        Assert.StartsWith("word of the day:", Program.RandomWord.TopText)
        ' Events are not loaded when AdditionalQuotes is "Word Definitions", so RandomEvent has
        ' nothing to pick and returns Nothing.
        Assert.Null(Program.RandomEvent)
    End Sub

    <Theory>
    <InlineData(False, "None", "All", False, False, False, False)>
    <InlineData(False, "All Quotes", "None", True, True, False, False)>
    <InlineData(False, "Built-in Quotes", "Word Definitions", True, False, True, False)>
    <InlineData(False, "Custom Quotes", "World Events", False, True, False, True)>
    <InlineData(False, "Events or Words Only", "All", False, False, True, True)>
    <InlineData(True, "None", "None", True, True, True, True)>
    Public Sub ReadAllData_LoadsWhatTheSettingsChoose(ForceReadAll As Boolean, QuoteFormat As String, AdditionalQuotes As String, Quotes As Boolean, CustomQuotes As Boolean, Words As Boolean, Events As Boolean)
        My.Settings.QuoteFormat = QuoteFormat
        My.Settings.AdditionalQuotes = AdditionalQuotes
        My.Settings.CustomQuotes = Lines("Mine|Me")
        Program.ReadAllData(ForceReadAll)

        Assert.Equal(Quotes, Program.Quotes.Count > 0)
        Assert.Equal(CustomQuotes, Program.CustomQuotes.Count > 0)
        Assert.Equal(Words, Program.Words.Count > 0)
        Assert.Equal(Events, Program.Events.Count > 0)
    End Sub

    <Fact>
    Public Sub ReadCustomQuoteData_SplitsAuthorAndLines()
        ' In a custom quote, ">" becomes a line break and "|" separates the author. Text is
        ' wrapped in double quotes, but text that already starts and ends with one is not wrapped
        ' again.
        My.Settings.CustomQuotes = Lines("Stay hungry>stay curious|A Friend", "Nothing ventured", """Quoted""|Q")
        Program.ReadCustomQuoteData()

        Assert.Equal("""Stay hungry" & Environment.NewLine & "stay curious""", Program.CustomQuotes(0).TopText)
        Assert.Equal("A Friend", Program.CustomQuotes(0).BottomText)
        Assert.Equal("""Nothing ventured""", Program.CustomQuotes(1).TopText)
        ' A line with no "|" keeps the empty BottomText that DisplayItem starts with.
        Assert.Equal("", Program.CustomQuotes(1).BottomText)
        Assert.Equal("""Quoted""", Program.CustomQuotes(2).TopText)
    End Sub

    <Fact>
    Public Sub ReadEvents_ShowsNegativeYearsAsBC()
        Program.ReadEvents()

        Dim Caesar As DisplayItem = Program.Events.Find(Function(Item) Item.Day = 15 AndAlso Item.Month = 3)
        ' The year is stored negative and shown as "44 BC" in the text.
        Assert.Equal(-44, Caesar.Year)
        Assert.Equal("on this day...", Caesar.TopText)
        Assert.Equal("""Julius Caesar is assassinated in Rome."" [in the year 44 BC]", Caesar.BottomText)
    End Sub

    <Fact>
    Public Sub RandomEvent_PicksOnlyTodaysEvents()
        Dim OtherDay As Date = Date.Today.AddDays(1)
        Program.Events.Add(New DisplayItem With {.Day = OtherDay.Day, .Month = OtherDay.Month, .BottomText = "not today"})
        ' An event on another day is never picked. With no event for today, RandomEvent returns
        ' Nothing.
        Assert.Null(Program.RandomEvent)

        Program.Events.Add(New DisplayItem With {.Day = Date.Today.Day, .Month = Date.Today.Month, .BottomText = "today"})
        For Draw As Integer = 1 To 20
            ' Once today's event exists, every draw must return it and never tomorrow's.
            Assert.Equal("today", Program.RandomEvent.BottomText)
        Next
    End Sub

    <Fact>
    Public Sub RandomQuote_WithOnlyCustomQuotes_AlwaysPicksOne_ElseNothing()
        My.Settings.QuoteFormat = "Custom Quotes"
        My.Settings.AdditionalQuotes = "None"
        My.Settings.CustomQuotes = Lines("Carpe diem|Horace", "Know thyself")
        Program.ReadAllData(False)

        For Draw As Integer = 1 To 50
            Assert.Contains(Program.RandomQuote, Program.CustomQuotes)
        Next
        Program.CustomQuotes.Clear()
        ' With the only pool emptied, RandomQuote returns Nothing.
        Assert.Null(Program.RandomQuote)
    End Sub

    <Fact>
    Public Sub PercentQuotes_LimitsThePoolToTheFrontOfTheShuffledList()
        My.Settings.QuoteFormat = "Built-in Quotes"
        My.Settings.AdditionalQuotes = "None"
        ' At 1 percent the test expects the pool to shrink to the single first item of the loaded
        ' list, so every draw returns that same object.
        My.Settings.PercentQuotes = 1
        Program.ReadAllData(False)

        For Draw As Integer = 1 To 20
            Assert.Same(Program.Quotes(0), Program.RandomQuote)
        Next
    End Sub

End Class
