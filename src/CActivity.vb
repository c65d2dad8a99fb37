' Represents one worksheet activity: the constructor picks the UI, operations and settings objects
' from the activity name, restores saved settings from an XML file, and then creates five data
' columns. Generate runs the main pipeline in a fixed order: GetData fills the columns, BuildPages
' lays out the pages, LoadPageData picks a random subset and writes captions, and ShowDocument and
' RefreshPage size and draw the picture. The class shares the question slots in
' MOperations.Operations with the operations object, and every member call on Controls,
' ActivityOps and ActivitySettings is late-bound. On close, the settings are written back to the
' same per-activity XML file.
Imports System.Xml
Imports System.Xml.Serialization

Public Class CActivity

  ''' <summary>
  ''' Passed to MExceptionHandler in every Catch, so reported errors name this class.
  ''' </summary>
  Private _strModuleName As String = "CActivity"
  Private _intIndex As Integer = 0
  Private _strActivityName As String = ""
  Private _strActivityTitle As String = ""
  Private _strActivityFilePath As String
  Private _objDocument As CDocument
  Private _objMyGraphics As Graphics
  ''' <summary>
  ''' DataColumns holds the full generated pool for each of the five columns. SubDataColumns holds
  ''' the randomly chosen items that are actually printed.
  ''' </summary>
  Private _objDataColumns As New CDataColumnCollection
  Private _objSubDataColumns As New CDataColumnCollection
  ''' <summary>
  ''' Typed Object, so calls such as Controls.cboCardLayout are resolved at run time. A missing
  ''' member surfaces as an exception caught by the calling method.
  ''' </summary>
  Private _objControls As Object
  Private _objActivityOps As Object
  Private _objActivitySettings As Object

  ''' <summary>
  ''' GetData and LoadPageData overwrite both counts from the combo box, with the total set to five
  ''' times the per-column count. For example, 10 items gives 50.
  ''' </summary>
  Private _intDataColumnItems As Integer = 10
  Private _intTotalDataColumnItems As Integer = 10
  Private _intNumberOfCallSheets As Integer
  ''' <summary>
  ''' Default headers for the five columns. LoadDataColumnHeaders copies them onto DataColumns(0) to
  ''' DataColumns(4).
  ''' </summary>
  Private _strDataColumnHeader0 As String = "B"
  Private _strDataColumnHeader1 As String = "I"
  Private _strDataColumnHeader2 As String = "N"
  Private _strDataColumnHeader3 As String = "G"
  Private _strDataColumnHeader4 As String = "O"

  Public Property Index() As Integer
    Get
      Return _intIndex
    End Get
    Set(ByVal Value As Integer)
      _intIndex = Value
    End Set
  End Property

  Public Property ActivityName() As String
    Get
      Return _strActivityName
    End Get
    Set(ByVal Value As String)
      _strActivityName = Value
    End Set
  End Property

  Public Property ActivityTitle() As String
    Get
      Return _strActivityTitle
    End Get
    Set(ByVal Value As String)
      _strActivityTitle = Value
    End Set
  End Property

  Public Property ActivityFilePath() As String
    Get
      Return _strActivityFilePath
    End Get
    Set(ByVal Value As String)
      _strActivityFilePath = Value
    End Set
  End Property

  Public Property Document() As CDocument
    Get
      Return _objDocument
    End Get
    Set(ByVal Value As CDocument)
      _objDocument = Value
    End Set
  End Property

  Public Property MyGraphics() As Graphics
    Get
      Return _objMyGraphics
    End Get
    Set(ByVal Value As Graphics)
      _objMyGraphics = Value
    End Set
  End Property

  Public Property DataColumns() As CDataColumnCollection
    Get
      Return _objDataColumns
    End Get
    Set(ByVal Value As CDataColumnCollection)
      _objDataColumns = Value
    End Set
  End Property

  Public Property SubDataColumns() As CDataColumnCollection
    Get
      Return _objSubDataColumns
    End Get
    Set(ByVal Value As CDataColumnCollection)
      _objSubDataColumns = Value
    End Set
  End Property

  Public Property DataColumnItems() As Integer
    Get
      Return _intDataColumnItems
    End Get
    Set(ByVal Value As Integer)
      _intDataColumnItems = Value
    End Set
  End Property

  Public Property TotalDataColumnItems() As Integer
    Get
      Return _intTotalDataColumnItems
    End Get
    Set(ByVal Value As Integer)
      _intTotalDataColumnItems = Value
    End Set
  End Property

  Public Property DataColumnHeader0() As String
    Get
      Return _strDataColumnHeader0
    End Get
    Set(ByVal Value As String)
      _strDataColumnHeader0 = Value
    End Set
  End Property

  Public Property DataColumnHeader1() As String
    Get
      Return _strDataColumnHeader1
    End Get
    Set(ByVal Value As String)
      _strDataColumnHeader1 = Value
    End Set
  End Property

  Public Property DataColumnHeader2() As String
    Get
      Return _strDataColumnHeader2
    End Get
    Set(ByVal Value As String)
      _strDataColumnHeader2 = Value
    End Set
  End Property

  Public Property DataColumnHeader3() As String
    Get
      Return _strDataColumnHeader3
    End Get
    Set(ByVal Value As String)
      _strDataColumnHeader3 = Value
    End Set
  End Property

  Public Property DataColumnHeader4() As String
    Get
      Return _strDataColumnHeader4
    End Get
    Set(ByVal Value As String)
      _strDataColumnHeader4 = Value
    End Set
  End Property

  Public Property Controls() As Object
    Get
      Return _objControls
    End Get
    Set(ByVal Value As Object)
      _objControls = Value
    End Set
  End Property

  Public Property ActivityOps() As Object
    Get
      Return _objActivityOps
    End Get
    Set(ByVal Value As Object)
      _objActivityOps = Value
    End Set
  End Property

  Public Property ActivitySettings() As Object
    Get
      Return _objActivitySettings
    End Get
    Set(ByVal Value As Object)
      _objActivitySettings = Value
    End Set
  End Property

  ''' <summary>
  ''' Order matters here: Document is created first so that the UI and operations constructors can
  ''' reach it through Me. Settings are applied before CreateDataColumns, so the header values
  ''' present at that point are the ones copied into the new columns.
  ''' </summary>
  Public Sub New(ByVal intIndex As Integer, ByVal strActivityName As String, ByVal strActivityTitle As String, Optional ByVal strActivityFilePath As String = "")
    Try
      Index = intIndex
      ActivityName = strActivityName
      ActivityTitle = strActivityTitle
      ActivityFilePath = strActivityFilePath
      Document = New CDocument(Me)

      ' The activity name must match one of these literals exactly. An unmatched name leaves
      ' Controls, ActivityOps and ActivitySettings as Nothing, and later late-bound calls on them
      ' fail.
      Select Case ActivityName
        Case "Basic Facts and Operations"
          Controls = New CBasicFactsUI(Me)
          ActivityOps = New CBasicFactsOperations(Me)
          ActivitySettings = New CBasicFactsSettings
          ' The settings file is named after the lowercased activity, so "Roman Numerals" reads
          ' "roman numerals.xml" in the application data folder.
          Dim strFilePath As String = MStart.Workspace.ApplicationDataFolder & "\" & ActivityName.ToLower & ".xml"
          If System.IO.File.Exists(strFilePath) Then
            Dim xmlTextReader As New System.IO.StreamReader(strFilePath)
            ' The serializer is built for the concrete settings type. It must match the runtime
            ' type that SaveActivitySettings writes, or deserialization throws.
            Dim xmlSerializer As New Xml.Serialization.XmlSerializer(GetType(CBasicFactsSettings))
            Try
              ActivitySettings = xmlSerializer.Deserialize(xmlTextReader)
              xmlTextReader.Close()
              ActivitySettings.ApplySpecificSettings(Me)
              ActivitySettings.ApplySettings(Me)
            Catch
              xmlTextReader.Close()
              System.IO.File.Delete(strFilePath)
            End Try
          End If
        Case "Roman Numerals"
          Controls = New CRomanNumeralsUI(Me)
          ActivityOps = New CRomanNumeralsOperations(Me)
          ActivitySettings = New CRomanNumeralsSettings
          Dim strFilePath As String = MStart.Workspace.ApplicationDataFolder & "\" & ActivityName.ToLower & ".xml"
          If System.IO.File.Exists(strFilePath) Then
            Dim xmlTextReader As New System.IO.StreamReader(strFilePath)
            Dim xmlSerializer As New Xml.Serialization.XmlSerializer(GetType(CRomanNumeralsSettings))
            Try
              ActivitySettings = xmlSerializer.Deserialize(xmlTextReader)
              xmlTextReader.Close()
              ActivitySettings.ApplySpecificSettings(Me)
              ActivitySettings.ApplySettings(Me)
            Catch
              xmlTextReader.Close()
              System.IO.File.Delete(strFilePath)
            End Try
          End If
        Case "Number Recognition"
          Controls = New CNumberRecognitionUI(Me)
          ActivityOps = New CNumberRecognitionOperations(Me)
          ActivitySettings = New CNumberRecognitionSettings
          Dim strFilePath As String = MStart.Workspace.ApplicationDataFolder & "\" & ActivityName.ToLower & ".xml"
          If System.IO.File.Exists(strFilePath) Then
            Dim xmlTextReader As New System.IO.StreamReader(strFilePath)
            Dim xmlSerializer As New Xml.Serialization.XmlSerializer(GetType(CNumberRecognitionSettings))
            Try
              ActivitySettings = xmlSerializer.Deserialize(xmlTextReader)
              xmlTextReader.Close()
              ActivitySettings.ApplySpecificSettings(Me)
              ActivitySettings.ApplySettings(Me)
            Catch
              xmlTextReader.Close()
              System.IO.File.Delete(strFilePath)
            End Try
          End If
        Case "Traditional Bingo"
          Controls = New CTraditionalBingoUI(Me)
          ActivityOps = New CTraditionalBingoOperations(Me)
          ActivitySettings = New CTraditionalBingoSettings
          Dim strFilePath As String = MStart.Workspace.ApplicationDataFolder & "\" & ActivityName.ToLower & ".xml"
          If System.IO.File.Exists(strFilePath) Then
            Dim xmlTextReader As New System.IO.StreamReader(strFilePath)
            Dim xmlSerializer As New Xml.Serialization.XmlSerializer(GetType(CTraditionalBingoSettings))
            Try
              ActivitySettings = xmlSerializer.Deserialize(xmlTextReader)
              xmlTextReader.Close()
              ActivitySettings.ApplySpecificSettings(Me)
              ActivitySettings.ApplySettings(Me)
            Catch
              xmlTextReader.Close()
              System.IO.File.Delete(strFilePath)
            End Try
          End If
        ' These five vocabulary activities share one UI and one settings type. Only the operations
        ' object receives the name, so each still gets its own data and its own settings file.
        Case "Antonyms", "Synonyms", "French - English", "Countries and Capitals", "Literary Terms"
          Controls = New CVocabularyUI(Me)
          ActivityOps = New CVocabularyOperations(Me, ActivityName)
          ActivitySettings = New CVocabularySettings
          Dim strFilePath As String = MStart.Workspace.ApplicationDataFolder & "\" & ActivityName.ToLower & ".xml"
          If System.IO.File.Exists(strFilePath) Then
            Dim xmlTextReader As New System.IO.StreamReader(strFilePath)
            Dim xmlSerializer As New Xml.Serialization.XmlSerializer(GetType(CVocabularySettings))
            Try
              ActivitySettings = xmlSerializer.Deserialize(xmlTextReader)
              xmlTextReader.Close()
              ActivitySettings.ApplySpecificSettings(Me)
              ActivitySettings.ApplySettings(Me)
            Catch
              xmlTextReader.Close()
              System.IO.File.Delete(strFilePath)
            End Try
          End If
        Case "Custom"
          Controls = New CCustomUI(Me)
          ActivityOps = New CCustomOperations(Me)
          ActivitySettings = New CCustomSettings
          Dim strFilePath As String = MStart.Workspace.ApplicationDataFolder & "\" & ActivityName.ToLower & ".xml"
          If System.IO.File.Exists(strFilePath) Then
            Dim xmlTextReader As New System.IO.StreamReader(strFilePath)
            Dim xmlSerializer As New Xml.Serialization.XmlSerializer(GetType(CCustomSettings))
            Try
              ActivitySettings = xmlSerializer.Deserialize(xmlTextReader)
              xmlTextReader.Close()
              ActivitySettings.ApplySpecificSettings(Me)
              ActivitySettings.ApplySettings(Me)
            Catch
              xmlTextReader.Close()
              System.IO.File.Delete(strFilePath)
            End Try
          End If
        ' Edit mode has no settings object, which is why Close skips saving settings for it.
        Case "Edit"
          Controls = New CEditModeUI(Me)
          ActivityOps = New CEditModeOperations(Me)
      End Select
      ' Runs for every activity, including an unmatched name, so DataColumns and SubDataColumns
      ' always get five entries each.
      CreateDataColumns()
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  ''' <summary>
  ''' The text boxes are normalised before the pipeline runs: a blank page count becomes "0", and a
  ''' blank or zero call-sheet count becomes "1". Because BuildPages checks only for blank text, a
  ''' page count of "0" reaches it unchanged.
  ''' </summary>
  Public Sub Generate()
    Try
      If Controls.txtNumberOfPages.Text = "" Then Controls.txtNumberOfPages.Text = "0"
      If Controls.txtNumberOfCallSheets.Text = "" Or Controls.txtNumberOfCallSheets.Text = "0" Then Controls.txtNumberOfCallSheets.Text = "1"
      GetData()
      BuildPages()
      LoadPageData()
      ShowDocument()
      RefreshPage()
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  Public Sub GetData()
    Try
      ' Relies on implicit string-to-integer conversion of the combo box text. Non-numeric text
      ' throws and ends GetData through the Catch.
      DataColumnItems = Controls.cboDataColumnItems.Text
      TotalDataColumnItems = (DataColumnItems * 5)
      Select Case ActivityName
        ' Custom and Edit keep whatever their columns already hold. Only generated activities
        ' clear the shared slots and refill them.
        Case "Custom", "Edit"
        Case Else
          ResetOperations()
          ' The operations object writes its generated questions and answers into
          ' MOperations.Operations, which LoadDataColumnValues then reads back.
          ActivityOps.GenerateData(TotalDataColumnItems)
          LoadDataColumnValues(DataColumnItems)
      End Select
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Blanks questions, answers and operations in slots 0 to 99. Slots the generator does not fill
  ''' stay empty, and LoadSubDataSet skips empty items.
  ''' </summary>
  Private Sub ResetOperations()
    Dim i As Integer = 0
    For i = 0 To 99
      MOperations.Operations(i).Answer = ""
      MOperations.Operations(i).Question = ""
      MOperations.Operations(i).Operation = ""
    Next
  End Sub

  ''' <summary>
  ''' Removes this activity's tab page and control panel from the workspace, then persists settings
  ''' to the file the constructor reads.
  ''' </summary>
  Public Sub Close()
    Try
      MStart.Workspace.tabWorkspace.TabPages.Remove(Controls.tbPage)
      MStart.Workspace.pnlControlBase.Controls.Remove(Controls.pnlControls)
      If ActivityName <> "Edit" Then
        Dim strFilePath As String = MStart.Workspace.ApplicationDataFolder & "\" & ActivityName.ToLower & ".xml"
        SaveActivitySettings(strFilePath)
      End If
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Saves a full activity snapshot, as opposed to the per-activity preferences.
  ''' CActivityData.SaveSettings gathers state from Me before serialization. StreamWriter replaces
  ''' any existing file at the path.
  ''' </summary>
  Public Sub SaveActivityData(ByVal strFilePath As String)
    Try
      Dim objActivityData As New CActivityData
      objActivityData.SaveSettings(Me)
      Dim xmlTextWriter As New System.IO.StreamWriter(strFilePath)
      Dim xmlSerializer As New XmlSerializer(objActivityData.GetType)
      xmlSerializer.Serialize(xmlTextWriter, objActivityData)
      xmlTextWriter.Close()
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  Public Sub ApplyActivityData(ByVal strFilePath As String)
    Try
      Dim objActivityData As New CActivityData
      ' The Using block closes the file before ApplySettings runs, so applying can fail without
      ' leaving the file open.
      Using xmlTextReader As New System.IO.StreamReader(strFilePath)
        Dim xmlSerializer As New XmlSerializer(GetType(CActivityData))
        objActivityData = xmlSerializer.Deserialize(xmlTextReader)
      End Using
      objActivityData.ApplySettings(Me)
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  Public Sub SaveActivitySettings(ByVal strFilePath As String)
    Try
      ' Copies current UI state into the settings object before writing. Serializing with its
      ' runtime type records the concrete settings class the constructor expects.
      ActivitySettings.SaveSpecificSettings(Me)
      ActivitySettings.SaveSettings(Me)
      Dim xmlTextWriter As New System.IO.StreamWriter(strFilePath)
      Dim xmlSerializer As New XmlSerializer(ActivitySettings.GetType)
      xmlSerializer.Serialize(xmlTextWriter, ActivitySettings)
      xmlTextWriter.Close()
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  Public Sub BuildPages()
    Dim intRows As Integer = 0
    Dim intColumns As Integer = 0
    Dim intPages As Integer = 0
    Dim intCallSheets As Integer = 0
    Dim strCardLayout As String = ""
    Dim strDocumentHeader As String = ""

    Try
      strCardLayout = Controls.cboCardLayout.Text
      ' Rows come from the first character of the layout text and columns from the last. For
      ' example, "2 x 3" gives 2 rows and 3 columns, so each count must be a single digit.
      intRows = CInt(strCardLayout.Substring(0, 1))
      intColumns = CInt(strCardLayout.Substring(strCardLayout.Length - 1))
      ' Assigning the integer 1 to Text is converted implicitly to "1".
      If Trim(Controls.txtNumberOfPages.Text) = "" Then Controls.txtNumberOfPages.Text = 1
      intPages = CInt(Controls.txtNumberOfPages.Text)
      If Trim(Controls.txtNumberOfCallSheets.Text) = "" Then Controls.txtNumberOfCallSheets.Text = 1
      intCallSheets = CInt(Controls.txtNumberOfCallSheets.Text)
      DataColumnItems = Controls.cboDataColumnItems.Text
      ' The header text is read from the workspace text box, not from Document, so UpdateHeader's
      ' rebuild path picks up whatever the box currently holds.
      strDocumentHeader = MStart.Workspace.txtHeader.Text
      Document.CreateDocumentPages(intPages, intCallSheets, intRows, intColumns, DataColumnItems, strDocumentHeader)
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  Public Sub LoadPageData()
    Try
      DataColumnItems = Controls.cboDataColumnItems.Text
      TotalDataColumnItems = (DataColumnItems * 5)
      ' The random subset must be chosen before the captions are written, because CardCaptions and
      ' CallCaptions receive the item counts and run after it.
      LoadSubDataSet(DataColumnItems)
      Document.CardCaptions(DataColumnItems)
      Document.CallCaptions(DataColumnItems, TotalDataColumnItems)
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  Public Sub ShowDocument()
    Try
      ' While a saved activity is being loaded, the picture box is left untouched.
      If MStart.Workspace.LoadingSavedActivity = False Then
        Controls.picPage.Visible = True
        Controls.picPage.Refresh()
      End If
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Sizing comes first because it replaces MyGraphics, which the draw step uses.
  ''' </summary>
  Public Sub RefreshPage()
    PageSizing()
    Document.DrawPage()
  End Sub

  Private Sub PageSizing()
    Try
      If MGlobalVariables.[Global].NoPrinterInstalled Then
        ' Without a printer, a fixed 850 by 1100 base is scaled by the zoom. For example, a zoom
        ' of 0.5 gives a 425 by 550 picture.
        Controls.picPage.Width = 850 * Document.Zoom
        Controls.picPage.Height = 1100 * Document.Zoom
      Else
        Controls.picPage.Width = Document.PageWidth * Document.Zoom
        Controls.picPage.Height = Document.PageHeight * Document.Zoom
      End If
      ' Graphics.FromImage needs picPage.Image, so GetImage runs before it. The old Graphics is
      ' released first, while its image still stands.
      If MyGraphics IsNot Nothing Then MyGraphics.Dispose()
      Controls.GetImage()
      MyGraphics = Graphics.FromImage(Controls.picPage.Image)
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Rewrites the captions from the counts already stored, without rereading the combo box or
  ''' rebuilding pages, then redraws.
  ''' </summary>
  Public Sub ChangeCaptions()
    Try
      Document.CardCaptions(DataColumnItems)
      Document.CallCaptions(DataColumnItems, TotalDataColumnItems)
      Document.DrawPage()
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  Public Sub LoadDataColumnValues(ByVal intDataColumnItems As Integer)
    Dim intItem As Integer = 0
    Dim objDataColumn As CDataColumn
    Dim intValue As Integer = 0
    Dim intMinValue As Integer = 1
    Dim intMaxValue As Integer = 16
    Try
      ' Bingo columns draw 15 numbers each from ranges that move up by 15 per column. The first
      ' column gets min 1 and max 16, the second 16 and 31, and so on up to 61 and 76 for the
      ' fifth. Questions and answers are the same number.
      If ActivityName = "Traditional Bingo" Then
        Dim objNumberGenerator As New CNumberGenerator
        For Each objDataColumn In DataColumns
          objNumberGenerator.GetNumbers(15, intMinValue, intMaxValue)
          For intItem = 0 To 14
            intValue = CInt(objNumberGenerator.Numbers(intItem).Number1)
            objDataColumn.DataItems(intItem).Question = intValue.ToString
            objDataColumn.DataItems(intItem).Answer = intValue.ToString
          Next
          intMinValue += 15
          intMaxValue += 15
        Next
      Else
        Dim j As Integer = 0
        Dim i As Integer = 0
        Dim intOpsNumber As Integer = 0
        ' All other activities spread the 100 shared slots round-robin across the five columns.
        ' Slot 0 goes to column 0 item 0, slot 4 to column 4 item 0, slot 5 to column 0 item 1,
        ' and slot 99 to column 4 item 19. Each column therefore needs at least 20 data items.
        For intOpsNumber = 0 To 99
          DataColumns(j).DataItems(i).Question = MOperations.Operations(intOpsNumber).Question
          DataColumns(j).DataItems(i).Answer = MOperations.Operations(intOpsNumber).Answer
          j += 1
          If j = 5 Then
            j = 0
            i += 1
          End If
        Next
      End If
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  ''' <summary>
  ''' For each column, the items are visited in random order and only non-empty ones are copied,
  ''' until intDataColumnItems have been copied. Target slots past the last copied item are not
  ''' cleared here.
  ''' </summary>
  Public Sub LoadSubDataSet(ByVal intDataColumnItems As Integer)
    Dim intItem As Integer = 0
    Dim intDestItem As Integer = 0
    Dim i As Integer = 0
    Dim intItems() As Integer
    Dim objDataColumn As CDataColumn
    Dim objRandomGenerator As CRandomGenerator
    Try
      objRandomGenerator = New CRandomGenerator
      For Each objDataColumn In DataColumns
        ' A fresh array for each column, filled in place by RandomNumbers. Its first 20 entries
        ' are used as item indexes into that column.
        ReDim intItems(20)
        objRandomGenerator.RandomNumbers(intItems)
        intDestItem = 0
        For intItem = 0 To 19
          ' An item counts as empty only when both its question and its answer are blank after
          ' trimming. Such items are skipped without using a target slot.
          If objDataColumn.DataItems(intItems(intItem)).Question.Trim = "" And objDataColumn.DataItems(intItems(intItem)).Answer.Trim = "" Then
          Else
            SubDataColumns(i).DataItems(intDestItem).Question = objDataColumn.DataItems(intItems(intItem)).Question
            SubDataColumns(i).DataItems(intDestItem).Answer = objDataColumn.DataItems(intItems(intItem)).Answer
            intDestItem = intDestItem + 1
          End If
          ' For example, with 10 items per card, the loop stops at the tenth non-empty item even
          ' if more of the 20 indexes remain.
          If intDestItem = intDataColumnItems Then
            Exit For
          End If
        Next
        ' i tracks the column position, so SubDataColumns(i) stays paired with the current data
        ' column.
        i += 1
      Next
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Expects exactly five columns to exist. Calling it before CreateDataColumns fails on Item(0).
  ''' </summary>
  Public Sub LoadDataColumnHeaders()
    Try
      Me.DataColumns.Item(0).ColumnHeader = Me.DataColumnHeader0
      Me.DataColumns.Item(1).ColumnHeader = Me.DataColumnHeader1
      Me.DataColumns.Item(2).ColumnHeader = Me.DataColumnHeader2
      Me.DataColumns.Item(3).ColumnHeader = Me.DataColumnHeader3
      Me.DataColumns.Item(4).ColumnHeader = Me.DataColumnHeader4
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  ''' <summary>
  ''' Each call appends five new columns to each collection, so it is only run once, from the
  ''' constructor. A second call would leave ten entries, and the header and subset code addresses
  ''' only the first five.
  ''' </summary>
  Public Sub CreateDataColumns()
    Dim objDataColumn As CDataColumn
    Dim intIndex As Integer = 0
    Try
      For intIndex = 0 To 4
        objDataColumn = New CDataColumn(intIndex)
        Me.DataColumns.Add(objDataColumn)
      Next
      ' Headers are set only on DataColumns. The matching subset columns are created afterwards
      ' without headers.
      LoadDataColumnHeaders()
      For intIndex = 0 To 4
        objDataColumn = New CDataColumn(intIndex)
        Me.SubDataColumns.Add(objDataColumn)
      Next
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub

  Public Sub UpdateHeader(ByVal strText As String)
    Dim objDocumentPage As CDocumentPage
    Try
      ' When both the old and the new header are non-blank, only the text changes: each page's
      ' header is updated in place and redrawn.
      If Trim(Document.HeaderText) <> "" And Trim(strText) <> "" Then
        Document.HeaderText = strText
        For Each objDocumentPage In Document.Pages
          objDocumentPage.Header.Text = strText
        Next
        Document.DrawPage()
      Else
        ' Otherwise the header is being added or removed, so pages are rebuilt, refilled and
        ' redrawn. This path does not use strText; BuildPages takes the header from the workspace
        ' text box. The wait cursor covers the rebuild.
        Cursor.Current = Cursors.WaitCursor
        BuildPages()
        LoadPageData()
        RefreshPage()
        MStart.Workspace.MenuUpdate()
        Cursor.Current = Cursors.Default
      End If
    Catch ex As Exception
      MExceptionHandler.HandleException(_strModuleName, ex)
    End Try
  End Sub
End Class
