''' <summary>
''' Holds the parent object given to the constructor and an activity name, both as read-write
''' properties. GenerateData takes an operation count and passes any exception to MExceptionHandler,
''' tagged with this module's name.
''' </summary>
Public Class CCustomOperations

    ''' <summary>
    ''' Passed to MExceptionHandler so reported errors identify this class.
    ''' </summary>
    Private _strModuleName As String = "CCustomOperations"
    Private _objParent As Object
    Private _strActivityName As String

    Property Parent() As Object
        Get
            Return _objParent
        End Get
        Set(ByVal Value As Object)
            _objParent = Value
        End Set
    End Property

    Property ActivityName() As String
        Get
            Return _strActivityName
        End Get
        Set(ByVal Value As String)
            _strActivityName = Value
        End Set
    End Property

    Sub New(ByVal objParent As Object)
        Parent = objParent
    End Sub

    Public Sub GenerateData(ByVal intNumberOfOperations As Integer)

        Try
        Catch er As Exception
            MExceptionHandler.HandleException(_strModuleName, er, 0)
        End Try

    End Sub

End Class
