''' <summary>
''' Holds one shared array of 101 records, indexed 0 to 100, each storing operand, result, question,
''' answer and operator text.
''' </summary>
Module MOperations
   Public Structure ActivityOperations
      Dim FirstValue As String
      Dim SecondValue As String
      Dim ResultValue As String
      Dim Question As String
      Dim Answer As String
      Dim Operation As String
      Dim [Operator] As String
   End Structure

   Public Operations(100) As ActivityOperations
End Module
