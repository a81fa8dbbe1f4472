Imports System.Collections.Specialized
Imports System.Configuration

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of every test class: the saved settings are put back as they were found, and the
''' program's shared lists start empty.
''' </summary>
Public MustInherit Class SettingsTest
    Implements IDisposable

    ''' <summary>
    ''' Holds each setting's value by name as found before the test. The assembly attribute above
    ''' runs tests one at a time, since all of them share My.Settings and Program's lists.
    ''' </summary>
    Private ReadOnly _Saved As New Dictionary(Of String, Object)

    Protected Shared ReadOnly DataFolder As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data")

    Protected Sub New()
        For Each Setting As SettingsProperty In My.Settings.Properties
            Dim Value As Object = My.Settings(Setting.Name)
            ' A copy, so a test that changes a collection in place cannot alter the snapshot.
            If TypeOf Value Is StringCollection Then Value = CopyOf(DirectCast(Value, StringCollection))
            _Saved(Setting.Name) = Value
        Next
        ' Clears data left by an earlier test. For example, RandomEvent_PicksOnlyTodaysEvents
        ' relies on Events starting empty.
        Program.Quotes.Clear()
        Program.CustomQuotes.Clear()
        Program.Words.Clear()
        Program.Events.Clear()
    End Sub

    Protected Shared Function Lines(ParamArray Values As String()) As StringCollection
        Dim Result As New StringCollection
        Result.AddRange(Values)
        Return Result
    End Function

    Private Shared Function CopyOf(Values As StringCollection) As StringCollection
        Dim Result As New StringCollection
        For Each Value As String In Values
            Result.Add(Value)
        Next
        Return Result
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each Pair As KeyValuePair(Of String, Object) In _Saved
            ' Puts back every value found at construction, then Save stores them, so the next
            ' test's Reload sees the original settings.
            My.Settings(Pair.Key) = Pair.Value
        Next
        My.Settings.Save()
    End Sub

End Class
