''' <summary>
''' Fills a shared Operations list with a shuffled mix of addition, subtraction, multiplication and
''' division questions, using number ranges and options read from the parent form's controls.
''' GenerateData first writes defaults into blank range boxes, then splits the requested count
''' evenly across the checked operation kinds. It then asks one CNumberPairGenerator for number
''' pairs for each kind, in a fixed order. Each slot is given an operation kind at random, and
''' finally the question text, operator and answer are filled in for the first 100 slots. The
''' generator instance is shared across all four kinds, so option properties set for one call are
''' still set for the later calls.
''' </summary>
Public Class CBasicFactsOperations

	' name of this module for error reporting
	Private _strModuleName As String = "CBasicFactsOperations"

	''' <summary>
	''' Created once per instance and reused for every kind in GenerateData, so its option
	''' properties carry over from one call to the next.
	''' </summary>
	Private _objValueGenerator As CNumberPairGenerator = New CNumberPairGenerator

	''' <summary>
	''' Held as Object, so every control access through Parent.Controls is late-bound and resolved
	''' only at run time.
	''' </summary>
	Private _objParent As Object
	Public Property Parent() As Object
		Get
			Parent = _objParent
		End Get
		Set(ByVal Value As Object)
			_objParent = Value
		End Set
	End Property

	''' <summary>
	''' Replacing the generator drops any options set on the old instance; GenerateData reads from
	''' whatever instance is current when it runs.
	''' </summary>
	Public Property ValueGenerator() As CNumberPairGenerator
		Get
			ValueGenerator = _objValueGenerator
		End Get
		Set(ByVal Value As CNumberPairGenerator)
			_objValueGenerator = Value
		End Set
	End Property

''' <summary>
''' The parent must expose a Controls member holding the text boxes and check boxes that
''' GenerateData reads by name.
''' </summary>
Public Sub New(ByVal objParent As Object)

	Parent = objParent
End Sub

	''' <summary>
	''' The number of questions produced per kind is intNumberOfOperations divided by the count of
	''' checked kinds, plus one. The question, answer and operator are then filled in only for
	''' Operations slots 0 through 99.
	''' </summary>
	Public Sub GenerateData(ByVal intNumberOfOperations As Integer)

		' operator symbols from the application settings
		Dim sAdditionOperator As String = MStart.Workspace.AppSettings.Operators.Addition
		Dim sSubtractionOperator As String = MStart.Workspace.AppSettings.Operators.Subtraction
		Dim sMultiplicationOperator As String = MStart.Workspace.AppSettings.Operators.Multiplication
		Dim sDivisionOperator As String = MStart.Workspace.AppSettings.Operators.Division

		' Any run-time failure here, such as range text that cannot convert to Integer, goes to
		' HandleException with this module's name, and the remaining slots are left as they are.
		Try

			With Parent.Controls

				' Blank range boxes are written back as "0", so the Integer conversions further
				' down receive a number and the user sees the value that was used.
				If Trim(.txtAdd1Low.Text) = "" Then
					.txtAdd1Low.Text = 0
				End If
				If Trim(.txtAdd1High.Text) = "" Then
					.txtAdd1High.Text = 0
				End If
				If Trim(.txtAdd2Low.Text) = "" Then
					.txtAdd2Low.Text = 0
				End If
				If Trim(.txtAdd2High.Text) = "" Then
					.txtAdd2High.Text = 0
				End If
				If Trim(.txtSub1Low.Text) = "" Then
					.txtSub1Low.Text = 0
				End If
				If Trim(.txtSub1High.Text) = "" Then
					.txtSub1High.Text = 0
				End If
				If Trim(.txtSub2Low.Text) = "" Then
					.txtSub2Low.Text = 0
				End If
				If Trim(.txtSub2High.Text) = "" Then
					.txtSub2High.Text = 0
				End If
				If Trim(.txtMult1Low.Text) = "" Then
					.txtMult1Low.Text = 0
				End If
				If Trim(.txtMult1High.Text) = "" Then
					.txtMult1High.Text = 0
				End If
				If Trim(.txtMult2Low.Text) = "" Then
					.txtMult2Low.Text = 0
				End If
				If Trim(.txtMult2High.Text) = "" Then
					.txtMult2High.Text = 0
				End If
				' Division ranges default to 1 instead of 0, so no pair gets a zero divisor or a
				' zero quotient.
				If Trim(.txtDiv1Low.Text) = "" Then
					.txtDiv1Low.Text = 1
				End If
				If Trim(.txtDiv2Low.Text) = "" Then
					.txtDiv2Low.Text = 1
				End If
				If Trim(.txtDiv1High.Text) = "" Then
					.txtDiv1High.Text = 1
				End If
				If Trim(.txtDiv2High.Text) = "" Then
					.txtDiv2High.Text = 1
				End If
				' Runs after the blank checks, so a typed "0" is also raised to 1. Only an exact
				' "0" is caught; values such as "00" or "-1" pass through unchanged.
				If Trim(.txtDiv1Low.Text) = "0" Then
					.txtDiv1Low.Text = 1
				End If
				If Trim(.txtDiv2Low.Text) = "0" Then
					.txtDiv2Low.Text = 1
				End If
				If Trim(.txtDiv1High.Text) = "0" Then
					.txtDiv1High.Text = 1
				End If
				If Trim(.txtDiv2High.Text) = "0" Then
					.txtDiv2High.Text = 1
				End If
				' advanced option limiting sums and differences
				If Trim(.txtLimitSums.Text) = "" Then
					.txtLimitSums.Text = 0
				End If
				If Trim(.txtLimitDifferences.Text) = "" Then
					.txtLimitDifferences.Text = 0
				End If

				Dim a1L, a1H, a2L, a2H, s1L, s1H, s2L, s2H, m1L, m1H, m2L, m2H, d1L, d1H, d2L, d2H, intDifferenceLimit, intSumLimit As Integer
				Dim blnLimitSums, blnLimitDifferences, blnSubtractionBasicFacts As Boolean
				' CheckState converts to Boolean through its numeric value: Unchecked (0) gives
				' False, while both Checked and Indeterminate give True.
				blnLimitSums = .chkLimitSums.CheckState
				' Implicit String to Integer conversion; text that is not numeric throws and lands
				' in the Catch block.
				intSumLimit = .txtLimitSums.Text
				blnLimitDifferences = .chkLimitDifferences.CheckState
				intDifferenceLimit = .txtLimitDifferences.Text
				blnSubtractionBasicFacts = .chkSubBasicFacts.CheckState

				a1L = .txtAdd1Low.Text
				a1H = .txtAdd1High.Text
				a2L = .txtAdd2Low.Text
				a2H = .txtAdd2High.Text

				s1L = .txtSub1Low.Text
				s1H = .txtSub1High.Text
				s2L = .txtSub2Low.Text
				s2H = .txtSub2High.Text

				m1L = .txtMult1Low.Text
				m1H = .txtMult1High.Text
				m2L = .txtMult2Low.Text
				m2H = .txtMult2High.Text

				d1L = .txtDiv1Low.Text
				d1H = .txtDiv1High.Text
				d2L = .txtDiv2Low.Text
				d2H = .txtDiv2High.Text

				' figure out how many of each we need
				Dim sNumberOfOperations As Integer = 0
				Dim sNumberOfOperationsPer As Integer = 0
				Dim sNumberOfAdditionOperations As Integer = 0
				Dim sNumberOfSubtractionOperations As Integer = 0
				Dim sNumberOfMultiplicationOperations As Integer = 0
				Dim sNumberOfDivisionOperations As Integer = 0

				If .chkAddition.CheckState = CheckState.Checked Then
					sNumberOfOperations = sNumberOfOperations + 1
				End If
				If .chkSubtraction.CheckState = CheckState.Checked Then
					sNumberOfOperations = sNumberOfOperations + 1
				End If
				If .chkMultiplication.CheckState = CheckState.Checked Then
					sNumberOfOperations = sNumberOfOperations + 1
				End If
				If .chkDivision.CheckState = CheckState.Checked Then
					sNumberOfOperations = sNumberOfOperations + 1
				End If

				' Example: 100 requested with three kinds checked gives 100 \ 3 + 1 = 34 each, 102
				' in total. The extra one per kind keeps the total at or above the request.
				If sNumberOfOperations <> 0 Then
					sNumberOfOperationsPer = ((intNumberOfOperations \ sNumberOfOperations) + 1)
				End If

				If .chkAddition.CheckState = CheckState.Checked Then
					sNumberOfAdditionOperations = sNumberOfOperationsPer
				End If
				If .chkSubtraction.CheckState = CheckState.Checked Then
					sNumberOfSubtractionOperations = sNumberOfOperationsPer
				End If
				If .chkMultiplication.CheckState = CheckState.Checked Then
					sNumberOfMultiplicationOperations = sNumberOfOperationsPer
				End If
				If .chkDivision.CheckState = CheckState.Checked Then
					sNumberOfDivisionOperations = sNumberOfOperationsPer
				End If

				' With no kind checked every count is 0, so the method returns without touching
				' Operations.
				If (sNumberOfAdditionOperations + sNumberOfSubtractionOperations + sNumberOfMultiplicationOperations + sNumberOfDivisionOperations) = 0 Then
					Exit Sub
				End If

				' The upper bound is count + 1, so each array has two more elements than the pairs
				' copied into it.
				Dim sAdditionFirstIntegers(sNumberOfAdditionOperations + 1), sAdditionSecondIntegers(sNumberOfAdditionOperations + 1) As Integer
				Dim sSubtractionFirstIntegers(sNumberOfSubtractionOperations + 1), sSubtractionSecondIntegers(sNumberOfSubtractionOperations + 1) As Integer
				Dim sMultiplicationFirstIntegers(sNumberOfMultiplicationOperations + 1), sMultiplicationSecondIntegers(sNumberOfMultiplicationOperations + 1) As Integer
				Dim sDivisionFirstIntegers(sNumberOfDivisionOperations + 1), sDivisionSecondIntegers(sNumberOfDivisionOperations + 1) As Integer
				Dim sIndex As Integer

				With ValueGenerator

					' Addition sets the sum limit options; subtraction then sets the difference
					' limit, LimitSecondNumber and the basic facts flag. Nothing here resets these
					' options before the later calls.
					.ValuesRequested = sNumberOfAdditionOperations
					' specific routine for sums & differences
					' set parameters...
					'  default range one
					.FirstValueLowRange = a1L
					.FirstValueHighRange = a1H
					'  ... and range two
					.SecondValueLowRange = a2L
					.SecondValueHighRange = a2H
					'  to limit sums ...
					.LimitSums = blnLimitSums
					'  ... we need to set the value
					.SumLimit = intSumLimit
					.Addition()
					'  load into sums & differences arrays

				For sIndex = 0 To sNumberOfAdditionOperations - 1
					' Copies pairs from the generator's Numbers into local arrays, because the
					' next generator call refills Numbers.
					sAdditionFirstIntegers(sIndex) = .Numbers(sIndex).Number1
					sAdditionSecondIntegers(sIndex) = .Numbers(sIndex).Number2
				Next sIndex

				End With

				With ValueGenerator

					.ValuesRequested = sNumberOfSubtractionOperations
					.FirstValueLowRange = s1L
					.FirstValueHighRange = s1H
					'  ... and range two
					.SecondValueLowRange = s2L
					.SecondValueHighRange = s2H
					'  to limit differences ...
					.LimitDifferences = blnLimitDifferences
					'  ... we need to set the value
					.DifferenceLimit = intDifferenceLimit
					' Set to True here and never set back in this method, so it is still True on
					' the generator for the multiplication and division calls that follow.
					.LimitSecondNumber = True
					' for subtraction basic facts
					.SubtractionBasicFacts = blnSubtractionBasicFacts
					.Subtraction()
					'  load into sums & differences arrays

				For sIndex = 0 To sNumberOfSubtractionOperations - 1
					sSubtractionFirstIntegers(sIndex) = .Numbers(sIndex).Number1
					sSubtractionSecondIntegers(sIndex) = .Numbers(sIndex).Number2
				Next sIndex

				End With

				With ValueGenerator

					.ValuesRequested = sNumberOfMultiplicationOperations
					.FirstValueLowRange = m1L
					.FirstValueHighRange = m1H
					'  ... and range two
					.SecondValueLowRange = m2L
					.SecondValueHighRange = m2H
					' Multiplication and division use the same pair routine; they differ only in
					' how each pair is turned into a question further down.
					.MultiplicationDivision()
					'  load into multiplication & division arrays

				For sIndex = 0 To sNumberOfMultiplicationOperations - 1
					sMultiplicationFirstIntegers(sIndex) = .Numbers(sIndex).Number1
					sMultiplicationSecondIntegers(sIndex) = .Numbers(sIndex).Number2
				Next sIndex

				End With

				With ValueGenerator

					.ValuesRequested = sNumberOfDivisionOperations
					.FirstValueLowRange = d1L
					.FirstValueHighRange = d1H
					'  ... and range two
					.SecondValueLowRange = d2L
					.SecondValueHighRange = d2H
					' For division, the first number of a pair later becomes the divisor and the
					' second becomes the quotient.
					.MultiplicationDivision()
					'  load into multiplication & division arrays

				For sIndex = 0 To sNumberOfDivisionOperations - 1
					sDivisionFirstIntegers(sIndex) = .Numbers(sIndex).Number1
					sDivisionSecondIntegers(sIndex) = .Numbers(sIndex).Number2
				Next sIndex

				End With

				' Equals the sum of the per-kind counts before the loop below counts them down, so
				' each slot gets one kind and the counts all end at zero.
				Dim sNumberOfOperationsAdded As Integer = sNumberOfAdditionOperations + sNumberOfSubtractionOperations + sNumberOfMultiplicationOperations + sNumberOfDivisionOperations
				'add the proper number of operations in random order
				Dim sCurrentOperations As Integer
				Dim intOperation As Integer
				For intOperation = 0 To sNumberOfOperationsAdded - 1
					Dim blnAssigned As Boolean = False
						' Int(Rnd() * 4) picks 0 to 3. A pick whose kind has no count left is
						' thrown away and retried, so unchecked kinds are never chosen. The loop
						' ends because the total slots equal the sum of the counts.
						Do Until blnAssigned

						' see if we can add an addition
						Dim iWhichOne As Integer = Int(Rnd() * 4)
						If iWhichOne = 0 And (sNumberOfAdditionOperations <> 0) Then
							Operations(intOperation).Operation = "addition"
							sNumberOfAdditionOperations = sNumberOfAdditionOperations - 1
							blnAssigned = True
						ElseIf iWhichOne = 1 And (sNumberOfSubtractionOperations <> 0) Then
							Operations(intOperation).Operation = "subtraction"
							sNumberOfSubtractionOperations = sNumberOfSubtractionOperations - 1
							blnAssigned = True
						ElseIf iWhichOne = 2 And (sNumberOfMultiplicationOperations <> 0) Then
							Operations(intOperation).Operation = "multiplication"
							sNumberOfMultiplicationOperations = sNumberOfMultiplicationOperations - 1
							blnAssigned = True
						ElseIf iWhichOne = 3 And (sNumberOfDivisionOperations <> 0) Then
							Operations(intOperation).Operation = "division"
							sNumberOfDivisionOperations = sNumberOfDivisionOperations - 1
							blnAssigned = True
						End If

					Loop
				Next intOperation

				'reset the rest of the parameters
				sNumberOfAdditionOperations = 0
				sNumberOfSubtractionOperations = 0
				sNumberOfMultiplicationOperations = 0
				sNumberOfDivisionOperations = 0

				'now cycle through 100 operations and load in the numbers and answers
				For sCurrentOperations = 0 To 99
					' The per-kind counters were zeroed just above and now act as read positions.
					' Each advances only when its kind appears, so the nth addition slot takes the
					' nth addition pair.
					Select Case Operations(sCurrentOperations).Operation
						Case "addition"
							' "N0" formats with no decimals and with the current culture's group
							' separator, for example 1234 becomes "1,234".
							Operations(sCurrentOperations).FirstValue = sAdditionFirstIntegers(sNumberOfAdditionOperations).ToString("N0")
							Operations(sCurrentOperations).SecondValue = sAdditionSecondIntegers(sNumberOfAdditionOperations).ToString("N0")
							Operations(sCurrentOperations).Answer = sAdditionFirstIntegers(sNumberOfAdditionOperations) + sAdditionSecondIntegers(sNumberOfAdditionOperations).ToString("N0")
							Operations(sCurrentOperations).Operator = sAdditionOperator
							Operations(sCurrentOperations).Question = Operations(sCurrentOperations).FirstValue & " " & sAdditionOperator & " " & Operations(sCurrentOperations).SecondValue
							sNumberOfAdditionOperations = sNumberOfAdditionOperations + 1
						Case "subtraction"
							Operations(sCurrentOperations).FirstValue = sSubtractionFirstIntegers(sNumberOfSubtractionOperations).ToString("N0")
							Operations(sCurrentOperations).SecondValue = sSubtractionSecondIntegers(sNumberOfSubtractionOperations).ToString("N0")
							Operations(sCurrentOperations).Answer = sSubtractionFirstIntegers(sNumberOfSubtractionOperations) - sSubtractionSecondIntegers(sNumberOfSubtractionOperations).ToString("N0")
							Operations(sCurrentOperations).Operator = sSubtractionOperator
							Operations(sCurrentOperations).Question = Operations(sCurrentOperations).FirstValue & " " & sSubtractionOperator & " " & Operations(sCurrentOperations).SecondValue
							sNumberOfSubtractionOperations = sNumberOfSubtractionOperations + 1
						Case "multiplication"
							Operations(sCurrentOperations).FirstValue = sMultiplicationFirstIntegers(sNumberOfMultiplicationOperations).ToString("N0")
							Operations(sCurrentOperations).SecondValue = sMultiplicationSecondIntegers(sNumberOfMultiplicationOperations).ToString("N0")
							' The product is computed as an Integer and only formatted afterwards.
							' Example: 12 × 11 gives 132, stored as "132".
							Dim sAns As Integer = sMultiplicationFirstIntegers(sNumberOfMultiplicationOperations) * sMultiplicationSecondIntegers(sNumberOfMultiplicationOperations)
							Operations(sCurrentOperations).Answer = sAns.ToString("N0")
							Operations(sCurrentOperations).Operator = sMultiplicationOperator
							Operations(sCurrentOperations).Question = Operations(sCurrentOperations).FirstValue & " " & sMultiplicationOperator & " " & Operations(sCurrentOperations).SecondValue
							sNumberOfMultiplicationOperations = sNumberOfMultiplicationOperations + 1
						Case "division"
							' The dividend is built as divisor times quotient, so every division
							' comes out whole. Example: a pair of 3 and 4 gives the question 12 ÷
							' 3 with answer 4.
							Operations(sCurrentOperations).FirstValue = sDivisionFirstIntegers(sNumberOfDivisionOperations) * sDivisionSecondIntegers(sNumberOfDivisionOperations).ToString("N0")
							Operations(sCurrentOperations).SecondValue = sDivisionFirstIntegers(sNumberOfDivisionOperations).ToString("N0")
							Operations(sCurrentOperations).Answer = sDivisionSecondIntegers(sNumberOfDivisionOperations).ToString("N0")
							Operations(sCurrentOperations).Operator = sDivisionOperator
							Operations(sCurrentOperations).Question = Operations(sCurrentOperations).FirstValue & " " & sDivisionOperator & " " & Operations(sCurrentOperations).SecondValue
							sNumberOfDivisionOperations = sNumberOfDivisionOperations + 1
					End Select
				Next

			End With

		Catch objException As Exception

			' trap error
			HandleException(_strModuleName, objException, 0)

		End Try

	End Sub

End Class
