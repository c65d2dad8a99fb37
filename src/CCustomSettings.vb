''' <summary>
''' Serializable CActivitySettings subclass with SaveSpecificSettings and ApplySpecificSettings
''' hooks, each receiving the activity's parent object.
''' </summary>
<Serializable()> _
Public Class CCustomSettings
    Inherits CActivitySettings

    Private _strModuleName As String = "CCustomSettings"

    Public Sub New()
    End Sub

    Public Sub SaveSpecificSettings(ByVal objParent As Object)

    End Sub

    Public Sub ApplySpecificSettings(ByVal objParent As Object)

    End Sub
End Class
