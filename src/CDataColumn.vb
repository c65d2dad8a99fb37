''' <summary>
''' A serializable column that holds question-and-answer items and has an index and a header.
''' Building it with an index fills its item collection with blank items. Building it without one
''' leaves the collection empty, though the field initializer still creates the collection.
''' </summary>
<System.Serializable()> _
Public Class CDataColumn
   Private _strModuleName As String = "CDataColumn"

    Public Sub New()
    End Sub

    Public Sub New(ByVal intIndex As Int32)
        Try
            Index = intIndex

            ' The loop runs from 0 to 19 inclusive, so it adds twenty items, and each item's Index
            ' equals its position in DataItems.
            For i As Int32 = 0 To 19
                Dim objDataItem As New CDataItem(i)

                objDataItem.Answer = ""
                objDataItem.Question = ""

                DataItems.Add(objDataItem)
            Next
        Catch objException As Exception
            ' The handler takes the exception and does not rethrow it, so a failure partway
            ' through the loop leaves the column with fewer than twenty items.
            Call MExceptionHandler.HandleException(_strModuleName, objException, 0)
        End Try
    End Sub

    Private _intIndex As Int32
    Private _strColumnHeader As String
    Private _objDataItems As New CDataItemCollection

    Public Property Index() As Int32
        Get
            Return _intIndex
        End Get
        Set(ByVal Value As Int32)
            _intIndex = Value
        End Set
    End Property

    Public Property ColumnHeader() As String
        Get
            Return _strColumnHeader
        End Get
        Set(ByVal Value As String)
            _strColumnHeader = Value
        End Set
    End Property

    Public Property DataItems() As CDataItemCollection
        Get
            Return _objDataItems
        End Get
        Set(ByVal Value As CDataItemCollection)
            _objDataItems = Value
        End Set
    End Property
End Class
