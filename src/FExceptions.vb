''' <summary>
''' Modal dialog showing an exception report in txtException, which the user can close, copy to the
''' clipboard, or save as a text file; HandleException fills and shows it.
''' </summary>
Public Class FExceptions

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' copy the text to clipboard
        Try
            ' A clipboard failure is reported through HandleException, which opens another report
            ' dialog with this form's name as the module.
            Clipboard.SetDataObject(Me.txtException.Text)
        Catch ex As Exception
            HandleException(Me.Name, ex)
        End Try
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim fsSave As SaveFileDialog = New SaveFileDialog
        Dim swReport As IO.StreamWriter

        Try
            ' set the initial directory to My Documents
            Dim strPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

            fsSave.Filter = "txt files (*.txt)|*.txt"
            fsSave.InitialDirectory = strPath
            fsSave.RestoreDirectory = True
            ' Only a suggested name; RestoreDirectory resets the working directory after the
            ' dialog closes.
            fsSave.FileName = "Schoolhouse Bingo Exception.txt"

            ' create the filestream
            If fsSave.ShowDialog() = DialogResult.OK Then

                ' create (overwrite if exists) the file
                swReport = IO.File.CreateText(fsSave.FileName)

                ' save the file
                If swReport IsNot Nothing Then
                    swReport.Write(txtException.Text)
                    swReport.Close()
                End If

            End If

        Catch
            ' Errors while saving are swallowed here after releasing any open writer, so the user
            ' gets no message.
            If swReport IsNot Nothing Then swReport.Close()
        End Try

    End Sub
End Class
