' Holds the serializable vocabulary activity settings on top of the shared activity settings; its
' save and apply methods take a parent object but store and change nothing.
Option Explicit On
Option Strict On

<Serializable()> Public Class CVocabularySettings
   Inherits CActivitySettings

   Private _strModuleName As String = "CVocabularySettings"

   Public Sub New()
      MyBase.New()


   End Sub

   Public Sub SaveSpecificSettings(ByVal objParent As Object)

      Dim objTempParent As Object = objParent
      objTempParent = Nothing

   End Sub

   Public Sub ApplySpecificSettings(ByVal objParent As Object)

      Dim objTempParent As Object = objParent
      objTempParent = Nothing


   End Sub

End Class
