''' <summary>
''' A serializable list of CDataItem entries built on CollectionBase. Add, Remove and Item send
''' exceptions to the shared handler instead of throwing them to the caller.
''' </summary>
<System.Serializable()> _
Public Class CDataItemCollection
   Inherits CollectionBase
   Private _strModuleName As String = "CDataItemCollection"

   Public Sub Add(ByVal DataItem As CDataItem)
      Try
         Me.List.Add(DataItem)
      Catch objException As Exception
         Call MExceptionHandler.HandleException(_strModuleName, objException, 0)
      End Try
   End Sub

   Public Sub Remove(ByVal index As Integer)
      Try
         ' The bounds are checked by hand, so an index equal to Count or below zero shows a
         ' message box and leaves the list unchanged.
         If index > Count - 1 Or index < 0 Then
            System.Windows.Forms.MessageBox.Show("Index not valid!")
         Else
            Me.List.RemoveAt(index)
         End If
      Catch objException As Exception
         Call MExceptionHandler.HandleException(_strModuleName, objException, 0)
      End Try
   End Sub

   Default Public ReadOnly Property Item(ByVal index As Integer) As CDataItem
      Get
         Try
            ' An invalid index raises an exception inside the Try. After the handler runs, the
            ' getter falls through and returns Nothing.
            Return CType(Me.List.Item(index), CDataItem)
         Catch objException As Exception
            Call MExceptionHandler.HandleException(_strModuleName, objException, 0)
         End Try
      End Get
   End Property
End Class
