''' <summary>
''' Holds one period record: an ID with a start date and a last day, both set by the constructor and
''' changeable through properties.
''' </summary>
Public Class CPeriod
  Private m_ID As Integer
  Private m_StartDate As DateTime
  Private m_LastDay As DateTime

  ''' <summary>
  ''' Both dates are stored as given; no ordering between StartDate and LastDay is enforced here.
  ''' </summary>
  Public Sub New(ByVal id As Integer, ByVal startdate As DateTime, ByVal lastday As DateTime)
    m_ID = id
    m_StartDate = startdate
    m_LastDay = lastday
  End Sub

  Property ID() As Integer
    Get
      Return m_ID
    End Get
    Set(ByVal Value As Integer)
      m_ID = Value
    End Set
  End Property

  Property StartDate() As DateTime
    Get
      Return m_StartDate
    End Get
    Set(ByVal Value As DateTime)
      m_StartDate = Value
    End Set
  End Property

  Property LastDay() As DateTime
    Get
      Return m_LastDay
    End Get
    Set(ByVal Value As DateTime)
      m_LastDay = Value
    End Set
  End Property
End Class
