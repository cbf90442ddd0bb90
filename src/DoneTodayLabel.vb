''' <summary>
''' Displays a count and exposes it as the integer NumberDone, kept only in the number label's text;
''' clicks on the number, stripe or either caption label re-raise this control's Click event.
''' </summary>
Public Class DoneTodayLabel

    Public Event Click(sender As Object, e As EventArgs)

    Private Sub DoneTodayLabel_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

    End Sub

    Public Property NumberDone() As Integer
        Get
            Return Convert.ToInt32(lblNumber.Text)
        End Get
        Set(value As Integer)
            lblNumber.Text = value.ToString
        End Set
    End Property

    Private Sub lblNumber_Click(sender As Object, e As System.EventArgs) Handles _
        lblNumber.Click, pnlStripe_other.Click, lblToday.Click, lblTix.Click
        RaiseEvent Click(sender, e)
    End Sub
End Class
