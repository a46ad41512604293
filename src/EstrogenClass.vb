''' <summary>
''' One dated estrogen reading in pg/mL, as hdEstrogen holds it.
''' </summary>
Public Class EstrogenClass
    ''' <summary>
    ''' Fields are set once by the constructor and can be changed later through the properties,
    ''' which neither check nor convert the value.
    ''' </summary>
    Private m_ID As Integer
    Private m_Level As Integer
    Private m_DateStamp As DateTime

    Public Sub New(ByVal id As Integer, ByVal level As Integer, ByVal datestamp As DateTime)
        m_ID = id
        m_Level = level
        m_DateStamp = datestamp
    End Sub

    Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal Value As Integer)
            m_ID = Value
        End Set
    End Property

    ''' <summary>
    ''' Level is a whole number, so a fractional reading cannot be held here, and no range is
    ''' checked.
    ''' </summary>
    Property Level() As Integer
        Get
            Return m_Level
        End Get
        Set(ByVal Value As Integer)
            m_Level = Value
        End Set
    End Property

    Property DateStamp() As DateTime
        Get
            Return m_DateStamp
        End Get
        Set(ByVal Value As DateTime)
            m_DateStamp = Value
        End Set
    End Property
End Class
