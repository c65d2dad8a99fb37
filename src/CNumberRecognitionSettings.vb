''' <summary>
''' Serializable, so the public TextLow and TextHigh fields are saved and restored with the object.
''' </summary>
<Serializable()> _
Public Class CNumberRecognitionSettings
    Inherits CActivitySettings

    Private _strModuleName As String = "CNumberRecognitionSettings"

    Public TextLow As String
    Public TextHigh As String

    Public Sub New()
    End Sub

    ''' <summary>
    ''' Copies the box text exactly as typed, empty included; GenerateData later reads an empty box
    ''' as 0.
    ''' </summary>
    Public Sub SaveSpecificSettings(ByVal objParent As Object)

        Try
            Dim objOP As Object

            objOP = objParent
            TextLow = objOP.Controls.txtLow.Text
            TextHigh = objOP.Controls.txtHigh.Text
            objOP = Nothing

        Catch er As Exception
            MExceptionHandler.HandleException(_strModuleName, er, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Parent is late-bound; if it lacks txtLow or txtHigh, the error is reported rather than
    ''' raised.
    ''' </summary>
    Public Sub ApplySpecificSettings(ByVal objParent As Object)

        Try
            Dim objOP As Object

            objOP = objParent
            objOP.Controls.txtLow.Text = TextLow
            objOP.Controls.txtHigh.Text = TextHigh
            objOP = Nothing

        Catch er As Exception
            MExceptionHandler.HandleException(_strModuleName, er, 0)
        End Try
    End Sub

End Class
