Public Class FExceptions

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub btnCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCopy.Click
        ' copy the text to clipboard
        Try
            ' Copies the box as it stands, including any edits, since the text box is not
            ' read-only.
            Dim data As Object = Me.txtException.Text
            Clipboard.SetDataObject(data)
        Catch ex As Exception
            ' A clipboard failure opens a second report dialog on top of this one.
            HandleException(Me.Name, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Cancelling writes nothing. Any error while saving is ignored and this dialog stays open.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        Dim fsSave As SaveFileDialog = New SaveFileDialog
        Dim pzFileStream As IO.StreamWriter

        Try
            ' set the initial directory to My Documents
            Dim strPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)

            fsSave.Filter = "txt files (*.txt)|*.txt"
            fsSave.InitialDirectory = strPath
            ' Puts the working directory back after the dialog closes, so relative paths resolve
            ' as before.
            fsSave.RestoreDirectory = True
            fsSave.FileName = "Schoolhouse Bingo Exception.txt"

            ' create the filestream
            If fsSave.ShowDialog() = DialogResult.OK Then

                ' create (overwrite if exists) the file
                pzFileStream = IO.File.CreateText(fsSave.FileName)

                ' save the file
                If pzFileStream IsNot Nothing Then
                    pzFileStream.Write(txtException.Text)
                    pzFileStream.Close()
                End If

            End If

        Catch
            If pzFileStream IsNot Nothing Then pzFileStream.Close()
        End Try

    End Sub
End Class
