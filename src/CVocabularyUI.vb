' Builds the vocabulary activity screen on the shared activity UI by showing the controls panel
' and hiding the content title border, passing any error to HandleException.
Option Explicit On
Option Strict On

Public Class CVocabularyUI
   Inherits CActivityUI

   Private _strModuleName As String = "CVocabularyUI"

   Public Sub New(ByVal objParent As Object)
      MyBase.New(objParent)

      Try
         pnlControls.Visible = True
         pnlControls.Refresh()
         pnlContentTitleBorder.Visible = False
      Catch ex As Exception
         HandleException(_strModuleName, ex, 0)
      End Try

   End Sub


End Class
