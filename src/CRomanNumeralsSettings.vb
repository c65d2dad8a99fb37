' Keeps the Low and High range text for the Roman numerals activity in a serializable
' CActivitySettings object. SaveSpecificSettings copies the parent's box text into the public
' fields, and ApplySpecificSettings writes it back. Errors go to MExceptionHandler.
Option Explicit On 

<Serializable()> Public Class CRomanNumeralsSettings
    Inherits CActivitySettings

    Private _strModuleName As String = "CRomanNumeralsSettings"

    ''' <summary>
    ''' Stored as the raw typed text, not as numbers.
    ''' </summary>
    Public TextLow As String
    Public TextHigh As String


    Public Sub SaveSpecificSettings(ByVal objParent As Object)
        Try
            With objParent
                TextLow = .Controls.txtLow.Text
                TextHigh = .Controls.txtHigh.Text
            End With
        Catch ex As Exception
            MExceptionHandler.HandleException(_strModuleName, ex, 0)
        End Try
    End Sub
    Public Sub ApplySpecificSettings(ByVal objParent As Object)
        Try
            With objParent
                .Controls.txtLow.Text = TextLow
                .Controls.txtHigh.Text = TextHigh
            End With
        Catch ex As Exception
            MExceptionHandler.HandleException(_strModuleName, ex, 0)
        End Try
    End Sub
End Class
