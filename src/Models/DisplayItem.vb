Namespace Models
''' <summary>
''' One piece of sidebar info: a quote, a word of the day or an event on this day.
''' </summary>
Public Class DisplayItem

    Private _TopText As String
    Private _BottomText As String = String.Empty
    Private _Day As Integer
    Private _Month As Integer
    Private _Year As Integer

    Public Property TopText() As String
        Get
            Return _TopText
        End Get
        Set(ByVal value As String)
            _TopText = value
        End Set
    End Property

    ''' <summary>
    ''' Starts empty, so a custom quote typed without "|author" still has text to work on.
    ''' </summary>
    Public Property BottomText() As String
        Get
            Return _BottomText
        End Get
        Set(ByVal value As String)
            _BottomText = value
        End Set
    End Property

    Public Property Day() As Integer
        Get
            Return _Day
        End Get
        Set(ByVal value As Integer)
            _Day = value
        End Set
    End Property

    Public Property Month() As Integer
        Get
            Return _Month
        End Get
        Set(ByVal value As Integer)
            _Month = value
        End Set
    End Property

    Public Property Year() As Integer
        Get
            Return _Year
        End Get
        Set(ByVal value As Integer)
            _Year = value
        End Set
    End Property

End Class
End Namespace
