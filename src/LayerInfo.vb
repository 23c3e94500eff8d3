''' <summary>
''' Holds the description of one layer: two layer numbers, a name and a type string, trace, pad and
''' poly counts, a color index, and visible, negative and scratch flags. Every property is a plain
''' Friend get/set over its field with no checks or side effects, so the values are only as
''' consistent as the code that fills them in, and nothing here links LayerNumber to
''' BoardLayerNumber.
''' </summary>
Public Class LayerInfo
    ''' <summary>
    ''' Both layer numbers and the color index start at -1 rather than 0, so a caller can tell a
    ''' never-set value from 0.
    ''' </summary>
    Private m_LayerNumber As Integer = -1
    Private m_BoardLayerNumber As Integer = -1
    ''' <summary>
    ''' Name and type start empty rather than Nothing, so string methods work on them until
    ''' something assigns Nothing.
    ''' </summary>
    Private m_LayerName As String = ""
    Private m_LayerType As String = ""
    ''' <summary>
    ''' Counts start at zero and are never updated by this class; whatever code fills it must set
    ''' them.
    ''' </summary>
    Private m_TraceCount As Integer = 0
    Private m_PadCount As Integer = 0
    Private m_PolyCount As Integer = 0
    Private m_ColorIndex As Integer = -1
    ''' <summary>
    ''' A new layer starts visible, not negative and not scratch.
    ''' </summary>
    Private m_LayerVisible As Boolean = True
    Private m_LayerNegative As Boolean = False
    Private m_LayerScratch As Boolean = False


    Friend Property LayerNumber() As Integer
        Get
            Return m_LayerNumber
        End Get
        Set(ByVal value As Integer)
            m_LayerNumber = value
        End Set
    End Property

    Friend Property BoardLayerNumber() As Integer
        Get
            Return m_BoardLayerNumber
        End Get
        Set(ByVal value As Integer)
            m_BoardLayerNumber = value
        End Set
    End Property


    Friend Property LayerName() As String
        Get
            Return m_LayerName
        End Get
        Set(ByVal value As String)
            m_LayerName = value
        End Set
    End Property

    Friend Property LayerType() As String
        Get
            Return m_LayerType
        End Get
        Set(ByVal value As String)
            m_LayerType = value
        End Set
    End Property

    Friend Property TraceCount() As Integer
        Get
            Return m_TraceCount
        End Get
        Set(ByVal value As Integer)
            m_TraceCount = value
        End Set
    End Property

    Friend Property PadCount() As Integer
        Get
            Return m_PadCount
        End Get
        Set(ByVal value As Integer)
            m_PadCount = value
        End Set
    End Property

    Friend Property PolyCount() As Integer
        Get
            Return m_PolyCount
        End Get
        Set(ByVal value As Integer)
            m_PolyCount = value
        End Set
    End Property

    Friend Property ColorIndex() As Integer
        Get
            Return m_ColorIndex
        End Get
        Set(ByVal value As Integer)
            m_ColorIndex = value
        End Set
    End Property
    Friend Property LayerVisible() As Boolean
        Get
            Return m_LayerVisible
        End Get
        Set(ByVal value As Boolean)
            m_LayerVisible = value
        End Set
    End Property
    Friend Property LayerNegative() As Boolean
        Get
            Return m_LayerNegative
        End Get
        Set(ByVal value As Boolean)
            m_LayerNegative = value
        End Set
    End Property
    Friend Property LayerScratch() As Boolean
        Get
            Return m_LayerScratch
        End Get
        Set(ByVal value As Boolean)
            m_LayerScratch = value
        End Set
    End Property
End Class
