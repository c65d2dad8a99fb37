''' <summary>
''' Keeps CCol objects in insertion order on top of CollectionBase, reporting failures through
''' MExceptionHandler under this module's name rather than throwing.
''' </summary>
Public Class CColCollection : Inherits CollectionBase
#Region "Fields"
    Private _strModuleName As String = "CColCollection"
#End Region
#Region "Methods"
    Public Sub Add(ByVal Col As CCol)
        Try
            List.Add(Col)
        Catch exn As Exception
            MExceptionHandler.HandleException(_strModuleName, exn, 0)
        End Try
    End Sub
    Public Sub Remove(ByVal index As Integer)
        Try
            ' An index that is negative or at least Count shows a message and leaves the list
            ' unchanged.
            If index > Count - 1 Or index < 0 Then
                MessageBox.Show("Index not valid!")
            Else
                List.RemoveAt(index)
            End If
        Catch exn As Exception
            MExceptionHandler.HandleException(_strModuleName, exn, 0)
        End Try
    End Sub
#End Region
#Region "Properties"
    Default Public ReadOnly Property Item(ByVal index As Integer) As CCol
        Get
            ' On a bad index the handler runs and the getter returns Nothing.
            Try
                Return CType(List.Item(index), CCol)
            Catch exn As Exception
                MExceptionHandler.HandleException(_strModuleName, exn, 0)
            End Try
        End Get
    End Property
#End Region
End Class
