''' <summary>
''' Modal month calendar opened from Tools > Calendar and from the status bar's date.
''' </summary>
Public Class FCalendar

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
