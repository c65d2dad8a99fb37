''' <summary>
''' Turns the Low–High range from the parent's text boxes into Roman-numeral exercises. GenerateData
''' reads txtLow and txtHigh late-bound from Parent.Controls and asks NumberGenerator for the
''' numbers. It then fills each Operations entry with the number in decimal as the question and its
''' Roman form as the answer. ConvertToRoman stands alone. Parent must expose Controls with those
''' two boxes before GenerateData runs.
''' </summary>
Public Class CRomanNumeralsOperations
    Private _strModuleName As String = "CRomanNumeralsOperations"

    Public Property Parent() As Object
        Get
            Return _objParent
        End Get
        Set(ByVal Value As Object)
            _objParent = Value
        End Set
    End Property
    Private _objParent As Object

    Public Property NumberGenerator() As CNumberGenerator
        Get
            Return _objNumberGenerator
        End Get
        Set(ByVal Value As CNumberGenerator)
            _objNumberGenerator = Value
        End Set
    End Property
    ''' <summary>
    ''' Created with the instance, so GenerateData works without a setter call.
    ''' </summary>
    Private _objNumberGenerator As New CNumberGenerator

    Public Sub New(ByVal objParent As Object)
        Parent = objParent
    End Sub
    Public Sub GenerateData(ByVal intNumberOfOperations As Integer)
        Dim intLoop As Integer
        Dim intHigh As Integer
        Dim intLow As Integer
        Try
            Dim objControls As Object
            objControls = Parent.Controls
            ' Blank boxes become 0 before the implicit String-to-Integer conversion; non-numeric
            ' text throws before the loop, so Operations is left untouched.
            If Trim(objControls.txtLow.Text) = "" Then
                objControls.txtLow.Text = 0
            End If
            If Trim(objControls.txtHigh.Text) = "" Then
                objControls.txtHigh.Text = 0
            End If

            intLow = objControls.txtLow.Text
            intHigh = objControls.txtHigh.Text
            objControls = Nothing

            ' High is passed plus one, so a 1 to 100 range is handed over as 1 and 101.
            NumberGenerator.GetNumbers(intNumberOfOperations, intLow, intHigh + 1)
            For intLoop = 0 To intNumberOfOperations - 1
                Operations(intLoop).Answer = ConvertToRoman(NumberGenerator.Numbers(intLoop).Number1)
                ' Decimal with group separators, e.g. 1994 becomes "1,994" where the comma is the
                ' separator; zero shows as "0".
                Operations(intLoop).Question = Format(NumberGenerator.Numbers(intLoop).Number1, "###,##0")
            Next
        Catch ex As Exception
            MExceptionHandler.HandleException(_strModuleName, ex, 0)
        End Try
    End Sub
    ''' <summary>
    ''' Splits the number greedily into thousands, fives of hundreds, hundreds, fifties, tens, fives
    ''' and units, then writes each group. For 1994 the counts are M=1, D=1, C=4, FC=1, X=4, FV=0
    ''' with 4 units left.
    ''' </summary>
    Public Function ConvertToRoman(ByVal lngNumber As Long) As String
        Dim lngTempNumber As Long
        Dim lngM, lngD, lngFC, lngC, lngX, lngFV As Long
        Dim strRoman As String
        lngTempNumber = lngNumber

        lngM = lngTempNumber \ 1000
        lngTempNumber = lngTempNumber - (lngM * 1000)

        lngD = lngTempNumber \ 500
        lngTempNumber = lngTempNumber - (lngD * 500)

        lngC = lngTempNumber \ 100
        lngTempNumber = lngTempNumber - (lngC * 100)

        lngFC = lngTempNumber \ 50
        lngTempNumber = lngTempNumber - (lngFC * 50)

        lngX = lngTempNumber \ 10
        lngTempNumber = lngTempNumber - (lngX * 10)

        lngFV = lngTempNumber \ 5
        lngTempNumber = lngTempNumber - (lngFV * 5)


        ' Thousands are plain repeated M with no upper limit, e.g. 4000 gives "MMMM"; 0 gives an
        ' empty result.
        strRoman = New String("M"c, CInt(lngM))

        ' A count of four hundreds means 400 or 900, and D decides between "CD" and "CM";
        ' otherwise 700 writes as "DCC".
        If lngC = 4 Then
            If lngD = 1 Then
                strRoman = strRoman & "CM"
            Else
                strRoman = strRoman & "CD"
            End If
        Else
            strRoman = strRoman & New String("D"c, CInt(lngD)) & New String("C"c, CInt(lngC))
        End If

        ' For 49, X=4 and FC=0 give "XL".
        If lngX = 4 Then
            If lngFC = 1 Then
                strRoman = strRoman & "XC"
            Else
                strRoman = strRoman & "XL"
            End If
        Else
            strRoman = strRoman & New String("L"c, CInt(lngFC)) & New String("X"c, CInt(lngX))
        End If

        ' Four leftover units write as "IV" or "IX", so 1994 yields "MCMXCIV" and 49 yields
        ' "XLIX".
        If lngTempNumber = 4 Then
            If lngFV = 1 Then
                strRoman = strRoman & "IX"
            Else
                strRoman = strRoman & "IV"
            End If
        Else
            strRoman = strRoman & New String("V"c, CInt(lngFV)) & New String("I"c, CInt(lngTempNumber))
        End If

        Return strRoman


    End Function

End Class
