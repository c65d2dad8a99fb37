' Fills a shared question-and-answer table for the chosen vocabulary activity and copies its
' entries, in an order from CRandomGenerator, into Operations. GenerateData clears slots 0 to 99,
' calls the loader matched by ActivityName, counts the slots that have an answer, then copies that
' many entries.
Option Explicit On
Option Strict On

Module MVocabData

   Private _strModuleName As String = "MVocabData"

   Friend Structure DataItems
      Public Question As String
      Public Answer As String
   End Structure

   ''' <summary>
   ''' Declares indexes 0 to 100, so 101 slots, while GenerateData clears and counts only 0 to 99.
   ''' </summary>
   Friend VocabData(100) As DataItems

End Module

Public Class CVocabularyOperations
   Private _strModuleName As String = "CVocabularyOperations"

   Public Property Parent() As Object

   Public Property ActivityName() As String

   Public Sub New(ByVal objParent As Object, ByVal strActivityName As String)
      MyBase.New()

      Me.Parent = objParent
      Me.ActivityName = strActivityName

   End Sub

   Public Sub GenerateData(ByVal intNumberOfOperations As Integer)

      Dim intNumber As Integer
      Dim intCount As Integer
      Dim aintNumbers() As Integer
      Dim objRandom As CRandomGenerator

      Try
         intNumber = 0
         For intNumber = 0 To 99
            VocabData(intNumber).Answer = ""
            VocabData(intNumber).Question = ""
         Next

         ' With an unmatched name no loader runs, so the count below is zero and the copy loop
         ' does nothing.
         Select Case ActivityName
            Case "Literary Terms"
               MLiteraryTerms.GetVocabData()
            Case "Antonyms"
               MAntonyms.GetVocabData()
            Case "Synonyms"
               MSynonyms.GetVocabData()
            Case "French - English"
               MFrench.GetVocabData()
            Case "Countries and Capitals"
               MCountriesCapitals.GetVocabData()
            Case Else
         End Select

         intCount = 0
         For intNumber = 0 To 99
            If VocabData(intNumber).Answer <> "" Then
               intCount += 1
            End If
         Next

         ' ReDim with intCount gives intCount + 1 elements, so 20 answered slots yield indexes 0
         ' to 20 while the loop reads 0 to 19.
         ReDim aintNumbers(intCount)
         objRandom = New CRandomGenerator()
         objRandom.RandomNumbers(aintNumbers)
         For intNumber = 0 To intCount - 1
            Operations(intNumber).Question = VocabData(aintNumbers(intNumber)).Question
            Operations(intNumber).Answer = VocabData(aintNumbers(intNumber)).Answer
         Next intNumber

      Catch ex As Exception
         HandleException(_strModuleName, ex, 0)

      End Try

   End Sub

End Class
