''' <summary>
''' Holds one blood pressure reading: systolic, diastolic and pulse as integers, plus an ID and a
''' timestamp. The constructor sets them together and properties change them one at a time. Values
''' are stored as given, so any relation between them is left to callers.
''' </summary>
Public Class CBloodPressure
  Private m_ID As Integer
  Private m_Systolic As Integer
  Private m_Diastolic As Integer
  Private m_Pulse As Integer
  Private m_Date As DateTime

  ''' <summary>
  ''' Arguments are taken in the order systolic, diastolic, pulse. All three are Integer, so
  ''' swapping them still compiles and stores the values swapped.
  ''' </summary>
  Public Sub New(ByVal id As Integer, ByVal systolic As Integer, ByVal diastolic As Integer, ByVal pulse As Integer, ByVal datestamp As DateTime)
    m_id = id
    m_Systolic = systolic
    m_Diastolic = diastolic
    m_Pulse = pulse
    m_Date = datestamp
  End Sub

  Property ID() As Integer
    Get
      Return m_id
    End Get
    Set(ByVal Value As Integer)
      m_ID = Value
    End Set
  End Property

  Property Systolic() As Integer
    Get
      Return m_Systolic
    End Get
    Set(ByVal Value As Integer)
      m_Systolic = Value
    End Set
  End Property

  Property Diastolic() As Integer
    Get
      Return m_Diastolic
    End Get
    Set(ByVal Value As Integer)
      m_Diastolic = Value
    End Set
  End Property

  Property Pulse() As Integer
    Get
      Return m_Pulse
    End Get
    Set(ByVal Value As Integer)
      m_Pulse = Value
    End Set
  End Property

  Property CurrentDate() As DateTime
    Get
      Return m_Date
    End Get
    Set(ByVal Value As DateTime)
      m_Date = Value
    End Set
  End Property
End Class
