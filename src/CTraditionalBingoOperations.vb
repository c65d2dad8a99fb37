' Keeps the parent object given at construction in _objParent, which Parent reads and replaces.
' GenerateData accepts an operation count and passes any exception raised inside its Try to
' MExceptionHandler under this module name.
Option Strict On
Option Explicit On

Public Class CTraditionalBingoOperations
    Private _strModuleName As String = "CTraditionalBingoOperations"

    Private _objParent As Object
    Public Property Parent() As Object
        Get
            Parent = _objParent
        End Get
        Set(ByVal Value As Object)
            _objParent = Value
        End Set
    End Property

    Public Sub New(ByVal objParent As Object)
        Me.Parent = objParent
    End Sub

    Public Sub GenerateData(ByVal intNumberOfOperations As Integer)
        Try
        Catch excError As Exception
            MExceptionHandler.HandleException(_strModuleName, excError, 0)
        End Try
    End Sub
End Class
