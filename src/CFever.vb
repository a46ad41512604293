''' <summary>
''' One dated temperature reading. No scale or range is enforced here.
''' </summary>
Public Class CFever
  Private m_ID As Integer
  Private m_Fever As Decimal
  Private m_Date As DateTime

  ''' <summary>
  ''' Each argument is stored exactly as given, so two readings with the same ID can coexist and
  ''' nothing checks them against each other.
  ''' </summary>
  Public Sub New(ByVal id As Integer, ByVal fever As Decimal, ByVal currdate As DateTime)
    m_ID = id
    m_Fever = fever
    m_Date = currdate
  End Sub

  Property ID() As Integer
    Get
      Return m_ID
    End Get
    Set(ByVal Value As Integer)
      m_ID = Value
    End Set
  End Property

  Property Fever() As Decimal
    Get
      Return m_Fever
    End Get
    Set(ByVal Value As Decimal)
      m_Fever = Value
    End Set
  End Property

  ''' <summary>
  ''' The setter replaces the reading's date in place; no other field changes with it.
  ''' </summary>
  Property CurrentDate() As DateTime
    Get
      Return m_Date
    End Get
    Set(ByVal Value As DateTime)
      m_Date = Value
    End Set
  End Property
  End Class
