''' <summary>
''' A serializable list of columns built on CollectionBase. Remove and Item send errors to the
''' shared exception handler instead of throwing them to the caller.
''' </summary>
<System.Serializable()> _
Public Class CDataColumnCollection
   Inherits CollectionBase
   Private _strModuleName As String = "CDataColumnCollection"

   Public Sub Add(ByVal DataColumn As CDataColumn)
      Me.List.Add(DataColumn)
   End Sub

   Public Sub Remove(ByVal index As Integer)
      Try
         ' With Count 3, an index of 3 or -1 shows a message box and removes nothing.
         If index > Count - 1 Or index < 0 Then
            System.Windows.Forms.MessageBox.Show("Index not valid!")
         Else
            Me.List.RemoveAt(index)
         End If
      Catch objException As Exception
         Call MExceptionHandler.HandleException(_strModuleName, objException, 0)
      End Try
   End Sub

   Default Public ReadOnly Property Item(ByVal index As Integer) As CDataColumn
      Get
         ' With an out-of-range index, the handler runs and the getter ends without a Return, so
         ' the caller gets Nothing.
         Try
            Return CType(Me.List.Item(index), CDataColumn)
         Catch objException As Exception
            Call MExceptionHandler.HandleException(_strModuleName, objException, 0)
         End Try
      End Get
   End Property
End Class
