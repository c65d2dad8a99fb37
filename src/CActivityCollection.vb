' Keeps CActivity objects in the list that CollectionBase provides, with add, remove by index and
' read by index, and hands any exception to MExceptionHandler instead of throwing it.
#Region "CActivity Collection"
Public Class CActivityCollection

    Inherits CollectionBase
    Private _strModuleName As String = "CActivityCollection"

    Public Sub Add(ByVal Activity As CActivity)
        Try
            Me.List.Add(Activity)
        Catch exp As Exception
            MExceptionHandler.HandleException(_strModuleName, exp, 0)
        End Try

    End Sub

    Public Sub Remove(ByVal index As Integer)
        Try
            ' Valid indexes run from 0 to Count - 1, so with 3 items an index of 3 or -1 shows a
            ' message box and leaves the list unchanged.
            If index > Count - 1 Or index < 0 Then
                MessageBox.Show("Index not valid!")
            Else
                List.RemoveAt(index)
            End If
        Catch exp As Exception
            MExceptionHandler.HandleException(_strModuleName, exp, 0)
        End Try
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As CActivity
        Get
            Try
                ' If the lookup or cast fails, the handler runs and the getter returns Nothing.
                Return CType(List.Item(index), CActivity)
            Catch exp As Exception
                MExceptionHandler.HandleException(_strModuleName, exp, 0)
            End Try
        End Get
    End Property

End Class
#End Region
