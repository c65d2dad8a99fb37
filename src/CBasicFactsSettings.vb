''' <summary>
''' Serializable holder for an activity's basic-facts options that copies values between a form's
''' controls and its own public fields. SaveSpecificSettings reads text boxes and check boxes from
''' objParent into the fields, and ApplySpecificSettings writes the same fields back to the same
''' controls. objParent is typed Object, so each control name is resolved at run time. Until one of
''' these fills them, the String fields are Nothing and the Integer fields are 0.
''' </summary>
<Serializable()> _
Public Class CBasicFactsSettings
    Inherits CActivitySettings

#Region "Declarations"
    'Exception handling variable
    Dim _strModuleName As String = "CBasicFactsSettings"

    ''' <summary>
    ''' Range bounds are kept as raw text box strings. Nothing here checks that they are numeric or
    ''' that Low is at most High, so whatever the user typed is saved and restored as it stands.
    ''' </summary>
    Public Add1Low As String
    Public Add1High As String
    Public Add2Low As String
    Public Add2High As String
    Public Sub1Low As String
    Public Sub1High As String
    Public Sub2Low As String
    Public Sub2High As String
    Public Mult1Low As String
    Public Mult1High As String
    Public Mult2Low As String
    Public Mult2High As String
    Public Div1Low As String
    Public Div1High As String
    Public Div2Low As String
    Public Div2High As String
    Public LimitSums As String
    Public LimitDifferences As String
    ''' <summary>
    ''' These two flags are Strings but receive check states. The state is converted to text on save
    ''' and converted back on apply.
    ''' </summary>
    Public LimitSumsOn As String
    Public LimitDifferencesOn As String

    ''' <summary>
    ''' Each operation switch holds its check box's check state as an Integer rather than a Boolean.
    ''' </summary>
    Public AdditionOn As Integer
    Public SubtractionOn As Integer
    Public MultiplicationOn As Integer
    Public DivisionOn As Integer

    Public AdditionBasicFacts As Integer
    Public SubtractionBasicFacts As Integer
    Public MultiplicationBasicFacts As Integer
    Public DivisionBasicFacts As Integer

#End Region
    ''' <summary>
    ''' Field order matches ApplySpecificSettings so that each control round-trips to the same
    ''' field.
    ''' </summary>
    Public Sub SaveSpecificSettings(ByVal objParent As Object)
        ' If a control is missing or a conversion fails, copying stops at that point. Fields
        ' assigned earlier keep their new values and later fields keep their old ones.
        Try

            'Set local variables
            With objParent
                Add1Low = .Controls.txtAdd1Low.Text
                Add1High = .Controls.txtAdd1High.Text
                Add2Low = .Controls.txtAdd2Low.Text
                Add2High = .Controls.txtAdd2High.Text
                Sub1Low = .Controls.txtSub1Low.Text
                Sub1High = .Controls.txtSub1High.Text
                Sub2Low = .Controls.txtSub2Low.Text
                Sub2High = .Controls.txtSub2High.Text
                Mult1Low = .Controls.txtMult1Low.Text
                Mult1High = .Controls.txtMult1High.Text
                Mult2Low = .Controls.txtMult2Low.Text
                Mult2High = .Controls.txtMult2High.Text
                Div1Low = .Controls.txtDiv1Low.Text
                Div1High = .Controls.txtDiv1High.Text
                Div2Low = .Controls.txtDiv2Low.Text
                Div2High = .Controls.txtDiv2High.Text
                LimitSums = .Controls.txtLimitSums.Text
                LimitDifferences = .Controls.txtLimitDifferences.Text
                LimitSumsOn = .Controls.chkLimitSums.Checkstate
                LimitDifferencesOn = .Controls.chkLimitDifferences.Checkstate
                AdditionOn = .Controls.chkAddition.Checkstate
                SubtractionOn = .Controls.chkSubtraction.Checkstate
                MultiplicationOn = .Controls.chkMultiplication.Checkstate
                DivisionOn = .Controls.chkDivision.Checkstate
                AdditionBasicFacts = .Controls.chkAddBasicFacts.Checkstate
                SubtractionBasicFacts = .Controls.chkSubBasicFacts.Checkstate
                MultiplicationBasicFacts = .Controls.chkMultBasicFacts.Checkstate
                DivisionBasicFacts = .Controls.chkDivBasicFacts.Checkstate
            End With

        Catch ex As Exception
            ' The exception is passed on and not rethrown, so the caller cannot tell that the save
            ' was only partial.
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

    ''' <summary>
    ''' This is the inverse of SaveSpecificSettings. It pushes every stored value back into the
    ''' matching control on objParent.
    ''' </summary>
    Public Sub ApplySpecificSettings(ByVal objParent As Object)
        Try

            With objParent
                .Controls.txtAdd1Low.Text = Add1Low
                .Controls.txtAdd1High.Text = Add1High
                .Controls.txtAdd2Low.Text = Add2Low
                .Controls.txtAdd2High.Text = Add2High
                .Controls.txtSub1Low.Text = Sub1Low
                .Controls.txtSub1High.Text = Sub1High
                .Controls.txtSub2Low.Text = Sub2Low
                .Controls.txtSub2High.Text = Sub2High
                .Controls.txtMult1Low.Text = Mult1Low
                .Controls.txtMult1High.Text = Mult1High
                .Controls.txtMult2Low.Text = Mult2Low
                .Controls.txtMult2High.Text = Mult2High
                .Controls.txtDiv1Low.Text = Div1Low
                .Controls.txtDiv1High.Text = Div1High
                .Controls.txtDiv2Low.Text = Div2Low
                .Controls.txtDiv2High.Text = Div2High
                .Controls.txtLimitSums.Text = LimitSums
                .Controls.txtLimitDifferences.Text = LimitDifferences
                ' The String flag is converted back to a check state on assignment. Text that
                ' cannot convert throws and skips all of the remaining controls.
                .Controls.chkLimitSums.Checkstate = LimitSumsOn
                .Controls.chkLimitDifferences.Checkstate = LimitDifferencesOn
                .Controls.chkAddition.Checkstate = AdditionOn
                .Controls.chkSubtraction.Checkstate = SubtractionOn
                .Controls.chkMultiplication.Checkstate = MultiplicationOn
                .Controls.chkDivision.Checkstate = DivisionOn
                .Controls.chkAddBasicFacts.Checkstate = AdditionBasicFacts
                .Controls.chkSubBasicFacts.Checkstate = SubtractionBasicFacts
                .Controls.chkMultBasicFacts.Checkstate = MultiplicationBasicFacts
                .Controls.chkDivBasicFacts.Checkstate = DivisionBasicFacts
            End With

        Catch ex As Exception
            ' Failures are handled as in SaveSpecificSettings, so the form can be left partly
            ' updated.
            HandleException(_strModuleName, ex, 0)
        End Try
    End Sub

End Class
