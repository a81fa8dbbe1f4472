Namespace Forms
Public Class ScreenSelectorForm
    ''' <summary>
    ''' Only btnThisOne_Click assigns it inside this form, so closing the form any other way keeps
    ''' its prior value.
    ''' </summary>
    Private _SelectedScreen As Screen = Nothing
    ''' <summary>
    ''' A value set here before the form is shown comes back unchanged if the user cancels.
    ''' </summary>
    Public Property SelectedScreen() As Screen
        Get
            Return _SelectedScreen
        End Get
        Set(ByVal value As Screen)
            _SelectedScreen = value
        End Set
    End Property

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnThisOne_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnThisOne.Click
        ' Picks the screen holding the largest part of this form. Cancel leaves SelectedScreen
        ' Nothing.
        _SelectedScreen = Screen.FromControl(Me)
        ' The screen is set before Close, so it is ready when the form closes.
        Me.Close()
    End Sub
End Class
End Namespace
