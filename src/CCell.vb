''' <summary>
''' Holds one table cell: its text, its box in unscaled page units, and its row and column numbers.
''' The drawing code multiplies Left, Top, Width and Height by the page scale and draws Text
''' centered in the resulting box, so all four must use the same units as the table and header
''' coordinates.
''' </summary>
Public Class CCell
#Region "Fields"
    Private _intIndex As Integer
    Private _strText As String
    Private _intWidth As Integer
    Private _intHeight As Integer
    Private _intTop As Integer
    Private _intLeft As Integer
    ''' <summary>
    ''' Grid coordinates of the cell. They are stored separately from Top and Left and are not
    ''' derived from them here.
    ''' </summary>
    Private _intRowNumber As Integer
    Private _intColNumber As Integer
#End Region
#Region "Properties"
    Public Property Index() As Integer
        Get
            Return _intIndex
        End Get
        Set(ByVal Value As Integer)
            _intIndex = Value
        End Set
    End Property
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
    Public Property RowNumber() As Integer
        Get
            Return _intRowNumber
        End Get
        Set(ByVal Value As Integer)
            _intRowNumber = Value
        End Set
    End Property
    Public Property ColNumber() As Integer
        Get
            Return _intColNumber
        End Get
        Set(ByVal Value As Integer)
            _intColNumber = Value
        End Set
    End Property
#End Region

#Region "Constructors"
    ''' <summary>
    ''' Arguments run width, height, left, top, then column before row, an order unlike the property
    ''' list, so positional calls must follow it exactly. Text is not set and stays Nothing until
    ''' assigned.
    ''' </summary>
    Public Sub New(ByVal intIndex As Integer, ByVal intWidth As Integer, ByVal intHeight As Integer, ByVal intLeft As Integer, ByVal intTop As Integer, ByVal intColNumber As Integer, ByVal intRowNumber As Integer)
        Index = intIndex
        Width = intWidth
        Height = intHeight
        Left = intLeft
        Top = intTop
        ColNumber = intColNumber
        RowNumber = intRowNumber
    End Sub
#End Region
End Class
