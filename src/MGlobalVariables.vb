''' <summary>
''' Holds one shared structure of folder path, printer-presence flag and open-with file path.
''' </summary>
Module MGlobalVariables

  Public [Global] As GlobalVariables
  Dim _strModuleName As String = "MGlobalVariables"

  Public Structure GlobalVariables
    Dim CurrentFolderPath As String
    Dim NoPrinterInstalled As Boolean
    Dim OpenWithFilePath As String
  End Structure

End Module
