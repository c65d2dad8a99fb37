''' <summary>
''' Holds a page's title text and the box it is drawn in, in unscaled page units. Both page drawing
''' routines multiply the box by the page scale. They draw the text centered across and aligned to
''' the top, at a fixed base size of 16 times the scale rather than the page font size.
''' </summary>
Public Class CHeader
#Region "Fields"
    Private _strModuleName As String = "CHeader"
    Private _strText As String
    Private _intWidth As Integer
    Private _intHeight As Integer
    Private _intTop As Integer
    Private _intLeft As Integer
#End Region
#Region "Properties"
    Public Property Text() As String
        Get
            Return _strText
        End Get
        Set(ByVal Value As String)
            _strText = Value
        End Set
    End Property
    Public Property Width() As Integer
        Get
            Return _intWidth
        End Get
        Set(ByVal Value As Integer)
            _intWidth = Value
        End Set
    End Property
    Public Property Height() As Integer
        Get
            Return _intHeight
        End Get
        Set(ByVal Value As Integer)
            _intHeight = Value
        End Set
    End Property
    Public Property Top() As Integer
        Get
            Return _intTop
        End Get
        Set(ByVal Value As Integer)
            _intTop = Value
        End Set
    End Property
    Public Property Left() As Integer
        Get
            Return _intLeft
        End Get
        Set(ByVal Value As Integer)
            _intLeft = Value
        End Set
    End Property
#End Region
#Region "Constructors"
    ''' <summary>
    ''' Arguments run width, height, left, top, then text; unlike CCell there is no index argument.
    ''' </summary>
    Public Sub New(ByVal intWidth As Integer, ByVal intHeight As Integer, ByVal intLeft As Integer, ByVal intTop As Integer, ByVal strText As String)
        Width = intWidth
        Height = intHeight
        Left = intLeft
        Top = intTop
        Text = strText
    End Sub
#End Region
End Class
