''' <summary>
''' Holds one cholesterol panel: total, HDL, LDL and triglyceride values as integers, a fasting
''' period, an ID and the timestamp of the reading. All are stored as given and exposed through
''' read-write properties.
''' </summary>
Public Class CCholesterol
  Private m_ID As Integer
  Private m_Total As Integer
  Private m_LDL As Integer
  Private m_HDL As Integer
  Private m_Triglycerides As Integer
  Private m_Fasting As Integer
  Private m_Date As DateTime

  ''' <summary>
  ''' The constructor takes hdl before ldl, the reverse of the field order. Both are Integer, so
  ''' passing them swapped compiles and stores them swapped.
  ''' </summary>
  Public Sub New(ByVal id As Integer, ByVal total As Integer, ByVal hdl As Integer, ByVal ldl As Integer, ByVal triglycerides As Integer, ByVal fasting As Integer, ByVal datestamp As DateTime)
    m_id = id
    m_Total = total
    m_LDL = ldl
    m_HDL = hdl
    m_Triglycerides = triglycerides
    m_Fasting = fasting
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

  Property Total() As Integer
    Get
      Return m_Total
    End Get
    Set(ByVal Value As Integer)
      m_Total = Value
    End Set
  End Property

  Property HDL() As Integer
    Get
      Return m_HDL
    End Get
    Set(ByVal Value As Integer)
      m_HDL = Value
    End Set
  End Property

  Property LDL() As Integer
    Get
      Return m_LDL
    End Get
    Set(ByVal Value As Integer)
      m_LDL = Value
    End Set
  End Property

  Property Triglycerides() As Integer
    Get
      Return m_Triglycerides
    End Get
    Set(ByVal Value As Integer)
      m_Triglycerides = Value
    End Set
  End Property

  ''' <summary>
  ''' FastingPeriod reads and writes the fasting field, an Integer that the class stores without
  ''' interpreting.
  ''' </summary>
  Property FastingPeriod() As Integer
    Get
      Return m_Fasting
    End Get
    Set(ByVal Value As Integer)
      m_Fasting = Value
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
