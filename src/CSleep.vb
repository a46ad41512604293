''' <summary>
''' Holds one sleep entry: an ID, a Decimal number of hours so fractional values such as 7.5 fit,
''' and the date. All are set by the constructor and editable through properties.
''' </summary>
Public Class CSleep
  Private m_ID As Integer
  Private m_Hours As Decimal
  Private m_Date As DateTime

  Public Sub New(ByVal id As Integer, ByVal hours As Decimal, ByVal currdate As DateTime)
    m_ID = id
    m_Hours = hours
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

  Property Hours() As Decimal
    Get
      Return m_Hours
    End Get
    Set(ByVal Value As Decimal)
      m_Hours = Value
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
