''' <summary>
''' Describes one table column by its index, width and left edge in unscaled page units. The drawing
''' code places a vertical divider at each column's Left times the page scale, skipping column 0,
''' whose edge is the table border.
''' </summary>
Public Class CCol
#Region "Fields"
    Private _intIndex As Integer
    Private _intWidth As Integer
    Private _intLeft As Integer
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
    Public Property Width() As Integer
        Get
            Return _intWidth
        End Get
        Set(ByVal Value As Integer)
            _intWidth = Value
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
    ''' Arguments are ordered index, width, left.
    ''' </summary>
    Public Sub New(ByVal intIndex As Integer, ByVal intWidth As Integer, ByVal intLeft As Integer)
        Index = intIndex
        Width = intWidth
        Left = intLeft
    End Sub
#End Region
End Class
