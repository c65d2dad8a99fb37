''' <summary>
''' Builds number-recognition exercises. GenerateData reads the range from the parent's txtLow and
''' txtHigh boxes, gets that many numbers from its CNumberGenerator, and fills each
''' MOperations.Operations entry with the formatted number as the answer and its English wording as
''' the question. NumToString builds the wording recursively by three-digit groups, then by
''' hundreds, tens and ones.
''' </summary>
Public Class CNumberRecognitionOperations

    Private _strModuleName As String = "CNumberRecognitionOperations"
    ''' <summary>
    ''' Created once per instance; the NumberGenerator property lets callers swap in another
    ''' generator before GenerateData runs.
    ''' </summary>
    Private _objNumberGenerator As New CNumberGenerator
    Private _objParent As Object

    Property Parent() As Object
        Get
            Return _objParent
        End Get
        Set(ByVal Value As Object)
            _objParent = Value
        End Set
    End Property

    Property NumberGenerator() As CNumberGenerator
        Get
            Return _objNumberGenerator
        End Get
        Set(ByVal Value As CNumberGenerator)
            _objNumberGenerator = Value
        End Set
    End Property

    Sub New(ByVal objParent As Object)
        Parent = objParent
    End Sub

    Sub GenerateData(ByVal intNumberOfOperations As Integer)

        Dim intNumber1 As Long
        Dim intLowNumber As Integer
        Dim intHighNumber As Integer
        Dim strNumber1 As String
        Dim strQuestion As String
        Dim intLength As Integer

        Try
            intLowNumber = 0                   '   setup the low and high boundaries for number range
            intHighNumber = 0                   '   setup the low and high boundaries for number range

            ' Late-bound access: Parent must expose Controls.txtLow and Controls.txtHigh;
            ' otherwise the exception is reported and no operations are filled.
            With Parent.Controls               '   setup the number range
                ' Blank boxes become "0" so the implicit conversion below does not fail on empty
                ' text; non-numeric text still throws.
                If Trim(.txtLow.Text) = "" Then .txtLow.Text = 0
                If Trim(.txtHigh.Text) = "" Then .txtHigh.Text = 0

                intLowNumber = .txtLow.Text   '   set the low boundary for the number range
                intHighNumber = .txtHigh.Text
            End With                            '   end with Parent.Controls

            ' High + 1 is passed as the upper bound. The loop below reads Numbers and Operations
            ' at indexes 0 to count - 1.
            NumberGenerator.GetNumbers(intNumberOfOperations, intLowNumber, intHighNumber + 1)

            For intX As Integer = 0 To intNumberOfOperations - 1
                With MOperations.Operations(intX)
                    intNumber1 = NumberGenerator.Numbers(intX).Number1
                    ' N0 applies the current culture's group separator with no decimals; for
                    ' example, 1234567 becomes "1,234,567" under an English culture.
                    .Answer = intNumber1.ToString("N0")

                    strNumber1 = CStr(NumberGenerator.Numbers(intX).Number1)

                    ' The " and" conjunction goes after "hundred" when more digits follow; for
                    ' example, 305 gives " three hundred and five".
                    strQuestion = NumToString(strNumber1, " and")
                    ' Every word NumToString appends starts with a space, so the first character
                    ' is always a space and is dropped here.
                    strQuestion = strQuestion.Substring(1)
                    intLength = strQuestion.Length

                    ' Removes a trailing " and" (four characters) if the wording ends with one.
                    If strQuestion.EndsWith(" and", StringComparison.Ordinal) Then
                        MOperations.Operations(intX).Question = strQuestion.Substring(0, intLength - 4)
                    Else
                        MOperations.Operations(intX).Question = strQuestion
                    End If
                End With
            Next

        Catch er As Exception
            MExceptionHandler.HandleException(_strModuleName, er, 0)
        End Try

    End Sub

    ''' <summary>
    ''' Returns the English words for the whole part of nNumber, with a space before each word.
    ''' strConjunction is placed after "hundred" at every level.
    ''' </summary>
    Private Function NumToString(ByVal nNumber As Decimal, Optional ByVal strConjunction As String = "") As String

        Dim strResult As String
        Dim blnUseTens As Boolean = False
        Dim blnIsNeg As Boolean = False
        Dim blnUsed As Boolean
        Dim strPart As String
        Dim nPow As Decimal

        If nNumber < 0 Then
            blnIsNeg = True
        End If

        ' Ignore all decimal places
        nNumber = Math.Abs(Int(nNumber))

        If nNumber < 1000 Then             ' Less than 1000
            ' first judge hundreds
            If (CLng(nNumber) \ 100) > 0 Then
                ' A recursive call with no conjunction words the hundreds digit (1–9). strResult
                ' starts as Nothing, which string concatenation treats as empty.
                strResult = strResult + NumToString(CLng(nNumber) \ 100) + " hundred"
                If nNumber Mod 100 <> 0 Then strResult += strConjunction
                ' Records that hundreds were written, so an exact hundred such as 300 does not get
                ' " zero" appended.
                blnUseTens = True
            End If
            ' the numbers less than 100
            nNumber -= ((CLng(nNumber) \ 100) * 100)
            ' then judge tens
            blnUsed = False

            ' When the tens digit is 0 or 1, this branch words the last two digits completely and
            ' sets blnUsed. Digits 2–9 write only the tens word and leave the ones digit for the
            ' step below.
            Select Case CLng(nNumber) \ 10
                Case 0
                    Select Case nNumber Mod 10
                        Case 0
                            If Not blnUseTens Then strResult += " zero"
                        Case 1
                            strResult += " one"
                        Case 2
                            strResult += " two"
                        Case 3
                            strResult += " three"
                        Case 4
                            strResult += " four"
                        Case 5
                            strResult += " five"
                        Case 6
                            strResult += " six"
                        Case 7
                            strResult += " seven"
                        Case 8
                            strResult += " eight"
                        Case 9
                            strResult += " nine"
                    End Select
                    blnUsed = True
                Case 1
                    Select Case nNumber Mod 10
                        Case 0
                            strResult += " ten"
                        Case 1
                            strResult += " eleven"
                        Case 2
                            strResult += " twelve"
                        Case 3
                            strResult += " thirteen"
                        Case 4
                            strResult += " fourteen"
                        Case 5
                            strResult += " fifteen"
                        Case 6
                            strResult += " sixteen"
                        Case 7
                            strResult += " seventeen"
                        Case 8
                            strResult += " eighteen"
                        Case 9
                            strResult += " nineteen"
                    End Select
                    blnUsed = True
                Case 2
                    strResult += " twenty"
                Case 3
                    strResult += " thirty"
                Case 4
                    strResult += " forty"
                Case 5
                    strResult += " fifty"
                Case 6
                    strResult += " sixty"
                Case 7
                    strResult += " seventy"
                Case 8
                    strResult += " eighty"
                Case 9
                    strResult += " ninety"
            End Select

            ' then judge ones
            If Not blnUsed Then
                ' only if its tens digit is not zero
                If nNumber Mod 10 <> 0 Then
                    ' Words the ones digit recursively, strips its leading space and joins it with
                    ' a hyphen; for example, 47 gives " forty-seven".
                    strPart = NumToString(nNumber Mod 10, strConjunction)
                    strResult = strResult + "-" + strPart.Substring(1)
                End If
            End If
        Else                                    ' Greater than 1000
            ' Groups run from 10^12 downward by factors of 1000, and each nonzero group is worded
            ' and followed by its scale. For example, 2005030 gives " two million five thousand
            ' thirty". The last group uses nPow = 1, which matches no scale word.
            nPow = 1000000000000D

            While nPow >= 1
                If nNumber >= nPow Then         ' Find the maximum part
                    strResult += NumToString(Int(nNumber / nPow), strConjunction)
                    ' Int(log10 + 0.5) rounds the floating-point logarithm to the exact exponent,
                    ' so a result such as 5.9999 still matches 6.
                    Select Case Int((Math.Log(nPow) / Math.Log(10)) + 0.5)
                        Case 12
                            strResult += " trillion"
                        Case 9
                            strResult += " billion"
                        Case 6
                            strResult += " million"
                        Case 3
                            strResult += " thousand"
                    End Select
                    nNumber -= Int(nNumber / nPow) * nPow ' Delete current part from number
                End If
                nPow /= 1000                    ' Find the next part
            End While
        End If

        ' Handles negative numbers
        If blnIsNeg Then
            strResult = " negative" + strResult
        End If

        Return strResult

    End Function                                ' end function NumToString
End Class
