''' <summary>
''' Modal month calendar opened from Tools > Calendar and from the status bar's date.
''' </summary>
Public Class FCalendar

    Private Sub FCalendar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        calMonth.SetDate(DateTime.Today)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
