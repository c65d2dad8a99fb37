''' <summary>
''' A serializable question-and-answer pair with an integer position. The parameterless constructor
''' leaves Index at 0.
''' </summary>
<System.Serializable()> _
Public Class CDataItem
   Public Sub New()
   End Sub

   Public Sub New(ByVal intIndex As Int32)
      Index = intIndex
   End Sub

   Private _intIndex As Int32
   ''' <summary>
   ''' Both texts start as empty strings, so Question and Answer on a new item never return Nothing
   ''' unless Nothing is assigned to them.
   ''' </summary>
   Private _strQuestion As String = ""
   Private _strAnswer As String = ""

   Public Property Index() As Int32
      Get
         Return _intIndex
      End Get
      Set(ByVal Value As Int32)
         _intIndex = Value
      End Set
   End Property

   Public Property Question() As String
      Get
         Return _strQuestion
      End Get
      Set(ByVal Value As String)
         _strQuestion = Value
      End Set
   End Property

   Public Property Answer() As String
      Get
         Return _strAnswer
      End Get
      Set(ByVal Value As String)
         _strAnswer = Value
      End Set
   End Property
End Class
