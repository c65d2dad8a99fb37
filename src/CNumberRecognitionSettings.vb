''' <summary>
''' Serializable CActivitySettings subclass that carries the range text for number recognition.
''' SaveSpecificSettings copies it from the parent's txtLow and txtHigh boxes, and
''' ApplySpecificSettings writes it back.
''' </summary>
<Serializable()> _
Public Class CNumberRecognitionSettings
    Inherits CActivitySettings

    Private _strModuleName As String = "CNumberRecognitionSettings"

    ''' <summary>
    ''' Kept as raw text, so blank boxes round-trip unchanged until GenerateData turns them into 0.
    ''' </summary>
    Public TextLow As String
    Public TextHigh As String

    Public Sub New()
    End Sub

    Public Sub SaveSpecificSettings(ByVal objParent As Object)

        Try
            ' Late-bound access; if the parent lacks these boxes, the exception is reported.
            TextLow = objParent.Controls.txtLow.Text
            TextHigh = objParent.Controls.txtHigh.Text

        Catch er As Exception
            MExceptionHandler.HandleException(_strModuleName, er, 0)
        End Try

    End Sub

    Public Sub ApplySpecificSettings(ByVal objParent As Object)

        Try
            objParent.Controls.txtLow.Text = TextLow
            objParent.Controls.txtHigh.Text = TextHigh

        Catch er As Exception
            MExceptionHandler.HandleException(_strModuleName, er, 0)
        End Try
    End Sub

End Class
