' Holds serializable activity settings on top of CActivitySettings. SaveSpecificSettings and
' ApplySpecificSettings each take the parent object as Object. Each passes any exception inside
' its Try to MExceptionHandler, tagged with _strModuleName.
Option Strict On
Option Explicit On

<Serializable()> _
Public Class CTraditionalBingoSettings
    Inherits CActivitySettings
    Private _strModuleName As String = "CTraditionalBingoSettings"

    Public Sub SaveSpecificSettings(ByVal objParent As Object)
        Try
            With objParent
            End With
        Catch excError As Exception
            MExceptionHandler.HandleException(_strModuleName, excError, 0)
        End Try
    End Sub    '  SaveSpecificsettings

    Public Sub ApplySpecificSettings(ByVal objParent As Object)
        Try
            With objParent
            End With
        Catch excError As Exception
            MExceptionHandler.HandleException(_strModuleName, excError, 0)
        End Try
    End Sub    '  ApplySpecificSettings
End Class
