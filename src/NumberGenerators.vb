Imports System

''' <summary>
''' Fills Numbers with single values in Number1 between two bounds, avoiding repeats as far as 40
''' tries allow.
''' </summary>
Public Class CNumberGenerator

#Region "Variables"

Dim _strModuleName As String = "CNumberGenerator"
Dim _intIndex As Integer
Dim _objNumbers As New CNumberCollection()

#End Region 'Variables

#Region "Methods"

	Sub GetNumbers(ByVal intNumberOfNumbers As Integer, ByVal lngLowRange As Long, ByVal lngHighRange As Long)

		Dim blnFound As Boolean
		Dim blnNegative As Boolean
		Dim intValue1 As Integer
		Dim intValue2 As Integer
		Dim intCount As Integer
		Dim intNumberLengthLow As Integer
		Dim intNumberLengthHigh As Integer
		Dim intRange As Integer
		Dim intNumberLength As Integer
		Dim strLowRange As String
		Dim strHighRange As String
		Dim objNumber As CNumber

		Try

			' Zero returns before Numbers.Clear, so the earlier results remain. A negative count
			' clears Numbers and adds nothing.
			If intNumberOfNumbers = 0 Then Exit Sub

			'Convert ranges to strings.
			strLowRange = CType(lngLowRange, String)
			strHighRange = CType(lngHighRange, String)

			'See if the number is negative.
			If strLowRange.Substring(0, 1) = "-" Then
				blnNegative = True
			End If

			'Set the random number generator.
			Randomize()

			' Each call replaces the earlier results instead of adding to them.
			Numbers.Clear()

			For intValue1 = 1 To intNumberOfNumbers

				intNumberLengthLow = strLowRange.Length
				If blnNegative = True Then
					'Decrement by 1 to account for the minus sign.
					intNumberLengthLow -= 1
				End If
				intNumberLengthHigh = strHighRange.Length
				intRange = intNumberLengthHigh - intNumberLengthLow

				'Create a new number.
				objNumber = New CNumber()

				' Up to 40 tries are made to find a value not yet in Numbers. The 40th try is
				' added even if it repeats, so Numbers ends with intNumberOfNumbers entries unless
				' an exception stops the loop.
				For intValue2 = 1 To 40

					'Get a random number.
					If blnNegative Then
						' Int of the span times a value in [0, 1) gives lngLowRange up to
						' lngHighRange - 1.
						objNumber.Number1 = CLng(Int((lngHighRange - lngLowRange) * Rnd()) + lngLowRange)
					Else
						' When both bounds have the same digit count, intRange is 0, this always
						' gives 1, and the divisor in the next line is 1.
						intNumberLength = CInt(Int(intRange * Rnd()) + 1)
						' A digit count is picked first and the high bound is divided by a power
						' of ten, so small values come up more often. With 1 to 100, intRange is
						' 2, so half the draws come from 1 to 99 and half from 1 to 9.
						objNumber.Number1 = CLng(Int((lngHighRange / Math.Pow(10, intNumberLength - 1) - lngLowRange) * Rnd()) + lngLowRange)
					End If

					blnFound = False

					'Search to see if the number has already been found.
					For intCount = 0 To Numbers.Count - 1

						'If the number has already been found, set the blnFound flag to true and exit the loop.
						If objNumber.Number1 = Numbers(intCount).Number1 Then
							blnFound = True
							Exit For
						End If
					Next

					'If the number was not found
					If blnFound = False Or intValue2 = 40 Then

						'Add the number to the collection.
						Numbers.Add(objNumber)

						'Exit the loop.
						Exit For
					End If
				Next
			Next

		Catch objException As Exception

			' Errors go to the shared handler and are not rethrown, so Numbers keeps whatever was
			' added before the failure.
			MExceptionHandler.HandleException(_strModuleName, objException, 0)

		End Try

	End Sub

#End Region 'Methods

#Region "Properties"

	Public Property Index() As Integer
		Get
			Return _intIndex
		End Get
		Set(ByVal Value As Integer)
			_intIndex = Value
		End Set
	End Property

	Public Property Numbers() As CNumberCollection
		Get
			Return _objNumbers
		End Get
		Set(ByVal Value As CNumberCollection)
			_objNumbers = Value
		End Set
	End Property

#End Region 'Properties

End Class

''' <summary>
''' Builds ordered pairs in Numbers, with Number1 drawn from the first range and Number2 from the
''' second. Each generating method clears Numbers and fills it with ValuesRequested pairs.
''' </summary>
Public Class CNumberPairGenerator

#Region "Variables"

	Dim _strModuleName As String = "CNumberPairGenerator"
	Dim _intIndex As Integer
	Dim _objNumbers As New CNumberCollection()
	Dim _intValuesRequested As Integer
	Dim _intFirstValueLowRange As Integer
	Dim _intFirstValueHighRange As Integer
	Dim _intSecondValueLowRange As Integer
	Dim _intSecondValueHighRange As Integer
	Dim _blnLimitSums As Boolean
	Dim _intSumLimit As Integer
	Dim _blnLimitDifferences As Boolean
	Dim _intDifferenceLimit As Integer
	Dim _blnSubtractionBasicFacts As Boolean
	Dim _blnLimitSecondNumber As Boolean

#End Region 'Variables

#Region "Methods"

	Sub Addition()

		Dim blnFound As Boolean
		Dim blnFirstValueNegative As Boolean
		Dim blnSecondValueNegative As Boolean
		Dim intValue1 As Integer
		Dim intValue2 As Integer
		Dim intCount As Integer
		Dim intFirstNumberLengthLow As Integer
		Dim intFirstNumberLengthHigh As Integer
		Dim intSecondNumberLengthLow As Integer
		Dim intSecondNumberLengthHigh As Integer
		Dim intFirstRange As Integer
		Dim intSecondRange As Integer
		Dim lngNumberLength As Long
		Dim strFirstValueLowRange As String
		Dim strSecondValueLowRange As String
		Dim strFirstValueHighRange As String
		Dim strSecondValueHighRange As String
		Dim objNumber As CNumber

		Try

			If ValuesRequested = 0 Then Exit Sub

			'Convert the values to strings.
			strFirstValueLowRange = CType(FirstValueLowRange, String)
			strSecondValueLowRange = CType(SecondValueLowRange, String)
			strFirstValueHighRange = CType(FirstValueHighRange, String)
			strSecondValueHighRange = CType(SecondValueHighRange, String)

			'Set the blnNegative flag.
			If strFirstValueLowRange.Substring(0, 1) = "-" Then blnFirstValueNegative = True
			If strSecondValueLowRange.Substring(0, 1) = "-" Then blnSecondValueNegative = True

			'Set the random number generator.
			Randomize()

			Numbers.Clear()

			For intValue1 = 1 To ValuesRequested

				intFirstNumberLengthLow = strFirstValueLowRange.Length
				If blnFirstValueNegative = True Then
					'Decrement by 1 to account for the minus sign.
					intFirstNumberLengthLow -= 1
				End If
				intFirstNumberLengthHigh = strFirstValueHighRange.Length
				intFirstRange = intFirstNumberLengthHigh - intFirstNumberLengthLow

				intSecondNumberLengthLow = strSecondValueLowRange.Length
				If blnSecondValueNegative = True Then
					'Decrement by 1 to account for the minus sign.
					intSecondNumberLengthLow -= 1
				End If
				intSecondNumberLengthHigh = strSecondValueHighRange.Length
				intSecondRange = intSecondNumberLengthHigh - intSecondNumberLengthLow

				'Create a new number.
				objNumber = New CNumber()

				'Create a number.
				For intValue2 = 1 To 30

					'Get a random number.
					If blnFirstValueNegative Then
						' The +1 lets FirstValueHighRange itself be drawn.
						objNumber.Number1 = CLng(Int((FirstValueHighRange - FirstValueLowRange + 1) * Rnd()) + FirstValueLowRange)
					Else
						lngNumberLength = CLng(Int(intFirstRange * Rnd()) + 1)
						' For 1 to 20 the digit counts are 1 and 2, so the length is always 1 and
						' the result is 1 to 20.
						objNumber.Number1 = CLng(Int((FirstValueHighRange / Math.Pow(10, lngNumberLength - 1) - FirstValueLowRange + 1) * Rnd() + FirstValueLowRange))
					End If

					If blnSecondValueNegative Then
						objNumber.Number2 = CLng(Int((SecondValueHighRange - SecondValueLowRange + 1) * Rnd()) + SecondValueLowRange)
					Else
						lngNumberLength = CLng(Int(intSecondRange * Rnd()) + 1)
						objNumber.Number2 = CLng(Int((SecondValueHighRange / Math.Pow(10, lngNumberLength - 1) - SecondValueLowRange + 1) * Rnd() + SecondValueLowRange))
					End If

					'Make sure the entered numbers fall within the specified range.
					If Me.LimitSums Then
						If objNumber.Number1 + objNumber.Number2 > Me.SumLimit Then
							' If even the smallest second value would push the sum over the limit,
							' Number1 is redrawn from FirstValueLowRange to SumLimit -
							' SecondValueLowRange - 1.
							If objNumber.Number1 + Me.SecondValueLowRange > Me.SumLimit Then
								objNumber.Number1 = CLng(Int((Me.SumLimit - Me.FirstValueLowRange - Me.SecondValueLowRange) * Rnd() + Me.FirstValueLowRange))
							End If
							If objNumber.Number1 + objNumber.Number2 > Me.SumLimit Then
								' Number2 then comes from SecondValueLowRange to SumLimit -
								' Number1 - 1. With SumLimit 10, both low bounds 1 and Number1 5,
								' Number2 is 1 to 4.
								objNumber.Number2 = CLng(Int((Me.SumLimit - objNumber.Number1 - Me.SecondValueLowRange) * Rnd() + Me.SecondValueLowRange))
							End If
						End If
					End If

					blnFound = False

					'Search to see if the number has already been found.
					For intCount = 0 To Numbers.Count - 1

						'If the number has already been found, set the blnFound flag to true and exit the loop.
						If objNumber.Number1 = Numbers(intCount).Number1 And objNumber.Number2 = Numbers(intCount).Number2 Then
							blnFound = True
							Exit For
						End If
					Next

					'If the number was not found, add it to the collection.
					If blnFound = False Or intValue2 = 30 Then

						'Add the number to the collection.
						Numbers.Add(objNumber)

						'Exit the loop.
						Exit For
					End If
				Next
			Next

		Catch objException As Exception

			MExceptionHandler.HandleException(_strModuleName, objException, 0)

		End Try

	End Sub

	Sub Subtraction()

		Dim blnFound As Boolean
		Dim blnFirstValueNegative As Boolean
		Dim blnSecondValueNegative As Boolean
		Dim intValue1 As Integer
		Dim intValue2 As Integer
		Dim intCount As Integer
		Dim intFirstNumberLengthLow As Integer
		Dim intFirstNumberLengthHigh As Integer
		Dim intSecondNumberLengthLow As Integer
		Dim intSecondNumberLengthHigh As Integer
		Dim intFirstRange As Integer
		Dim intSecondRange As Integer
		Dim lngNumberLength As Long
		Dim strFirstValueLowRange As String
		Dim strSecondValueLowRange As String
		Dim strFirstValueHighRange As String
		Dim strSecondValueHighRange As String
		Dim objNumber As CNumber
		Dim intLowerNumber As Integer

		Try

			If ValuesRequested = 0 Then Exit Sub

			'Convert the values to strings.
			strFirstValueLowRange = CType(FirstValueLowRange, String)
			strSecondValueLowRange = CType(SecondValueLowRange, String)
			strFirstValueHighRange = CType(FirstValueHighRange, String)
			strSecondValueHighRange = CType(SecondValueHighRange, String)

			'Set the blnNegative flag.
			If strFirstValueLowRange.Substring(0, 1) = "-" Then blnFirstValueNegative = True
			If strSecondValueLowRange.Substring(0, 1) = "-" Then blnSecondValueNegative = True

			'Set the random number generator.
			Randomize()

			Numbers.Clear()

			For intValue1 = 1 To ValuesRequested

				intFirstNumberLengthLow = strFirstValueLowRange.Length
				If blnFirstValueNegative = True Then
					'Decrement by 1 to account for the minus sign.
					intFirstNumberLengthLow -= 1
				End If
				intFirstNumberLengthHigh = strFirstValueHighRange.Length
				intFirstRange = intFirstNumberLengthHigh - intFirstNumberLengthLow

				intSecondNumberLengthLow = strSecondValueLowRange.Length
				If blnSecondValueNegative = True Then
					'Decrement by 1 to account for the minus sign.
					intSecondNumberLengthLow -= 1
				End If
				intSecondNumberLengthHigh = strSecondValueHighRange.Length
				intSecondRange = intSecondNumberLengthHigh - intSecondNumberLengthLow

				'Create a new number.
				objNumber = New CNumber()

				'Create a number.
				For intValue2 = 1 To 30

					'Get a random number.
					If blnFirstValueNegative Then
						objNumber.Number1 = CLng(Int((FirstValueHighRange - FirstValueLowRange + 1) * Rnd()) + FirstValueLowRange)
					Else
						lngNumberLength = CLng(Int(intFirstRange * Rnd()) + 1)
						objNumber.Number1 = CLng(Int((FirstValueHighRange / Math.Pow(10, lngNumberLength - 1) - FirstValueLowRange + 1) * Rnd() + FirstValueLowRange))
					End If

					If blnSecondValueNegative Then
						objNumber.Number2 = CLng(Int((SecondValueHighRange - SecondValueLowRange + 1) * Rnd()) + SecondValueLowRange)
					Else
						lngNumberLength = CLng(Int(intSecondRange * Rnd()) + 1)
						objNumber.Number2 = CLng(Int((SecondValueHighRange / Math.Pow(10, lngNumberLength - 1) - SecondValueLowRange + 1) * Rnd() + SecondValueLowRange))
					End If

					' Keeps Number2 below Number1 so the difference is positive. The redraw uses
					' SecondValueLowRange as its low bound, or Number1 where that is lower. When
					' Number1 is not above that bound, Number2 becomes equal to it and the
					' difference is 0.
					If objNumber.Number2 >= objNumber.Number1 Then
						objNumber.Number2 = Int((objNumber.Number1 - Math.Min(SecondValueLowRange, objNumber.Number1)) * Rnd()) + Math.Min(SecondValueLowRange, objNumber.Number1)
					End If
					If Me.LimitDifferences Then
						If objNumber.Number1 - objNumber.Number2 > Me.DifferenceLimit Then
							' This sets the difference to a value from 1 to DifferenceLimit.
							objNumber.Number2 = CLng(objNumber.Number1 - (Int(DifferenceLimit * Rnd()) + 1))
						End If
					End If
					' This runs after the difference limit, so when both are on, this step decides
					' the final Number2.
					If Me.SubtractionBasicFacts Then
						If objNumber.Number1 - objNumber.Number2 > 9 Then
							intLowerNumber = CInt(objNumber.Number1 - 9)
							' Moves Number2 into the range Number1 - 9 to 9. With Number1 15 it
							' becomes 6 to 9, a difference of 6 to 9. From Number1 19 on, that
							' range is Number1 - 9 alone, a difference of 9.
							objNumber.Number2 = CLng(Int((Math.Max(9, intLowerNumber) + 1 - intLowerNumber) * Rnd()) + intLowerNumber)
						End If
					End If

					blnFound = False

					'Search to see if the number has already been found.
					For intCount = 0 To Numbers.Count - 1

						'If the number has already been found, set the blnFound flag to true and exit the loop.
						If objNumber.Number1 = Numbers(intCount).Number1 And objNumber.Number2 = Numbers(intCount).Number2 Then
							blnFound = True
							Exit For
						End If
					Next

					'If the number was not found
					If blnFound = False Or intValue2 = 30 Then

						'Add the number to the collection.
						Numbers.Add(objNumber)

						'Exit the loop.
						Exit For
					End If
				Next
			Next

		Catch objException As Exception

			MExceptionHandler.HandleException(_strModuleName, objException, 0)

		End Try

	End Sub

	''' <summary>
	''' Uses the same draws and repeat check as Addition, with no sum or difference limits.
	''' </summary>
	Sub MultiplicationDivision()

		Dim blnFound As Boolean
		Dim blnFirstValueNegative As Boolean
		Dim blnSecondValueNegative As Boolean
		Dim intValue1 As Integer
		Dim intValue2 As Integer
		Dim intCount As Integer
		Dim intFirstNumberLengthLow As Integer
		Dim intFirstNumberLengthHigh As Integer
		Dim intSecondNumberLengthLow As Integer
		Dim intSecondNumberLengthHigh As Integer
		Dim intFirstRange As Integer
		Dim intSecondRange As Integer
		Dim lngNumberLength As Long
		Dim strFirstValueLowRange As String
		Dim strSecondValueLowRange As String
		Dim strFirstValueHighRange As String
		Dim strSecondValueHighRange As String
		Dim objNumber As CNumber

		Try

			If ValuesRequested = 0 Then Exit Sub

			'Convert the values to strings.
			strFirstValueLowRange = CType(FirstValueLowRange, String)
			strSecondValueLowRange = CType(SecondValueLowRange, String)
			strFirstValueHighRange = CType(FirstValueHighRange, String)
			strSecondValueHighRange = CType(SecondValueHighRange, String)

			'Set the blnNegative flag.
			If strFirstValueLowRange.Substring(0, 1) = "-" Then blnFirstValueNegative = True
			If strSecondValueLowRange.Substring(0, 1) = "-" Then blnSecondValueNegative = True

			'Set the random number generator.
			Randomize()

			Numbers.Clear()

			For intValue1 = 1 To ValuesRequested

				intFirstNumberLengthLow = strFirstValueLowRange.Length
				If blnFirstValueNegative = True Then
					'Decrement by 1 to account for the minus sign.
					intFirstNumberLengthLow -= 1
				End If
				intFirstNumberLengthHigh = strFirstValueHighRange.Length
				intFirstRange = intFirstNumberLengthHigh - intFirstNumberLengthLow

				intSecondNumberLengthLow = strSecondValueLowRange.Length
				If blnSecondValueNegative = True Then
					'Decrement by 1 to account for the minus sign.
					intSecondNumberLengthLow -= 1
				End If
				intSecondNumberLengthHigh = strSecondValueHighRange.Length
				intSecondRange = intSecondNumberLengthHigh - intSecondNumberLengthLow

				'Create a new number.
				objNumber = New CNumber()

				'Create a number.
				For intValue2 = 1 To 30

					'Get a random number.
					If blnFirstValueNegative Then
						objNumber.Number1 = CLng(Int((FirstValueHighRange - FirstValueLowRange + 1) * Rnd()) + FirstValueLowRange)
					Else
						lngNumberLength = CLng(Int(intFirstRange * Rnd()) + 1)
						objNumber.Number1 = CLng(Int((FirstValueHighRange / Math.Pow(10, lngNumberLength - 1) - FirstValueLowRange + 1) * Rnd() + FirstValueLowRange))
					End If

					If blnSecondValueNegative Then
						objNumber.Number2 = CLng(Int((SecondValueHighRange - SecondValueLowRange + 1) * Rnd()) + SecondValueLowRange)
					Else
						lngNumberLength = CLng(Int(intSecondRange * Rnd()) + 1)
						objNumber.Number2 = CLng(Int((SecondValueHighRange / Math.Pow(10, lngNumberLength - 1) - SecondValueLowRange + 1) * Rnd() + SecondValueLowRange))
					End If

					blnFound = False

					'Search to see if the number has already been found.
					For intCount = 0 To Numbers.Count - 1

						'If the number has already been found, set the blnFound flag to true and exit the loop.
						If objNumber.Number1 = Numbers(intCount).Number1 And objNumber.Number2 = Numbers(intCount).Number2 Then
							blnFound = True
							Exit For
						End If
					Next

					'If the number was not found
					If blnFound = False Or intValue2 = 30 Then

						'Add the number to the collection.
						Numbers.Add(objNumber)

						'Exit the loop.
						Exit For
					End If
				Next
			Next

		Catch objException As Exception

			MExceptionHandler.HandleException(_strModuleName, objException, 0)

		End Try

	End Sub

#End Region 'Methods

#Region "Properties"

	Public Property Index() As Integer
		Get
			Return _intIndex
		End Get
		Set(ByVal Value As Integer)
			_intIndex = Value
		End Set
	End Property

	Public Property ValuesRequested() As Integer
		Get
			Return _intValuesRequested
		End Get
		Set(ByVal Value As Integer)
			_intValuesRequested = Value
		End Set
	End Property

	Public Property FirstValueLowRange() As Integer
		Get
			Return _intFirstValueLowRange
		End Get
		Set(ByVal Value As Integer)
			_intFirstValueLowRange = Value
		End Set
	End Property

	Public Property FirstValueHighRange() As Integer
		Get
			Return _intFirstValueHighRange
		End Get
		Set(ByVal Value As Integer)
			_intFirstValueHighRange = Value
		End Set
	End Property

	Public Property SecondValueLowRange() As Integer
		Get
			Return _intSecondValueLowRange
		End Get
		Set(ByVal Value As Integer)
			_intSecondValueLowRange = Value
		End Set
	End Property

	Public Property SecondValueHighRange() As Integer
		Get
			Return _intSecondValueHighRange
		End Get
		Set(ByVal Value As Integer)
			_intSecondValueHighRange = Value
		End Set
	End Property

	Public Property SumLimit() As Integer
		Get
			Return _intSumLimit
		End Get
		Set(ByVal Value As Integer)
			_intSumLimit = Value
		End Set
	End Property

	Public Property LimitSums() As Boolean
		Get
			Return _blnLimitSums
		End Get
		Set(ByVal Value As Boolean)
			_blnLimitSums = Value
		End Set
	End Property

	Public Property LimitDifferences() As Boolean
		Get
			Return _blnLimitDifferences
		End Get
		Set(ByVal Value As Boolean)
			_blnLimitDifferences = Value
		End Set
	End Property

	Public Property DifferenceLimit() As Integer
		Get
			Return _intDifferenceLimit
		End Get
		Set(ByVal Value As Integer)
			_intDifferenceLimit = Value
		End Set
	End Property

	Public Property SubtractionBasicFacts() As Boolean
		Get
			Return _blnSubtractionBasicFacts
		End Get
		Set(ByVal Value As Boolean)
			_blnSubtractionBasicFacts = Value
		End Set
	End Property

	Public Property LimitSecondNumber() As Boolean
		Get
			Return _blnLimitSecondNumber
		End Get
		Set(ByVal Value As Boolean)
			_blnLimitSecondNumber = Value
		End Set
	End Property

	Public Property Numbers() As CNumberCollection
		Get
			Return _objNumbers
		End Get
		Set(ByVal Value As CNumberCollection)
			_objNumbers = Value
		End Set
	End Property

#End Region 'Properties

End Class

''' <summary>
''' Fills an array with the indexes 0 to UBound - 1 in random order by drawing them without
''' replacement from Numbers.
''' </summary>
Public Class CRandomGenerator

#Region "Variables"

	Dim _strModuleName As String = "CRandomNumbers"
	Dim _objNumbers As New CNumberCollection()

#End Region 'Variables

#Region "Methods"

	Sub RandomNumbers(ByVal intNumbers() As Integer)

		Dim intIndex As Integer = 0
		Dim intUBound As Integer = 0
		Dim intValue As Integer = 0
		Dim objNumber As CNumber

		Try

			'Clear the list of numbers.
			Numbers.Clear()

			' UBound is the last index, one less than the length. The loops fill only the first
			' UBound slots and leave the last slot as passed in. With five slots, positions 0 to 3
			' get 0 to 3 in random order. An empty array gives -1 and nothing runs.
			intUBound = UBound(intNumbers)

			'Add the collection of unused numbers
			For intIndex = 0 To intUBound - 1

				'Create a new number.
				objNumber = New CNumber()

				'Set the number.
				objNumber.Number1 = intIndex

				'Add the number to the collection.
				Numbers.Add(objNumber)
			Next

			'Set the random number generator.
			Randomize()

			'Loop through the range of numbers.
			For intIndex = 0 To intUBound - 1

				'Generate a random number.
				intValue = Int(intUBound * Rnd())

				'Assign the number to the array.
				intNumbers(intIndex) = CInt(Numbers(intValue).Number1)

				'Remove the number from the list.
				Numbers.Remove(intValue)

				'Decrement UBound.
				intUBound -= 1
			Next

		Catch objException As Exception

			MExceptionHandler.HandleException(_strModuleName, objException, 0)

		End Try

	End Sub

#End Region 'Methods

#Region "Properties"

	Public Property Numbers() As CNumberCollection
		Get
			Return _objNumbers
		End Get
		Set(ByVal Value As CNumberCollection)
			_objNumbers = Value
		End Set
	End Property

#End Region 'Properties

End Class

''' <summary>
''' Holds one value or a pair. The single-number generator and the shuffle set only Number1.
''' </summary>
Public Class CNumber

#Region "Variables"

	Dim _lngNumber1 As Long
	Dim _lngNumber2 As Long

#End Region 'Variables

#Region "Properties"

	Public Property Number1() As Long
		Get
			Return _lngNumber1
		End Get
		Set(ByVal Value As Long)
			_lngNumber1 = Value
		End Set
	End Property

	Public Property Number2() As Long
		Get
			Return _lngNumber2
		End Get
		Set(ByVal Value As Long)
			_lngNumber2 = Value
		End Set
	End Property

#End Region 'Properties

End Class

Public Class CNumberCollection
	Inherits System.Collections.CollectionBase

#Region "Variables"

	Dim _strModuleName As String = "CNumberCollection"

#End Region 'Variables

#Region "Methods"

	Sub Add(ByVal [Number] As CNumber)

		Try
			List.Add([Number])
		Catch objException As Exception
			MExceptionHandler.HandleException(_strModuleName, objException, 0)
		End Try

	End Sub

	Sub Remove(ByVal index As Integer)

		Try
			' An index out of range shows a message instead of throwing, and nothing is removed.
			If index > Count - 1 Or index < 0 Then
				MessageBox.Show("Index not valid!")
			Else
				List.RemoveAt(index)
			End If
		Catch objException As Exception
			MExceptionHandler.HandleException(_strModuleName, objException, 0)
		End Try

	End Sub

	Default ReadOnly Property Item(ByVal index As Integer) As CNumber

		Get

			Try
				Return CType(List.Item(index), CNumber)
			Catch objException As Exception
				' After the handler runs, the getter returns Nothing, so callers get Nothing
				' instead of an exception.
				MExceptionHandler.HandleException(_strModuleName, objException, 0)
			End Try

		End Get

	End Property

#End Region 'Methods

End Class
