''' <summary>
''' Holds one weight measurement as a Decimal with an ID and the date it was taken. All are set by
''' the constructor and can be read and written through properties.
''' </summary>
Public Class WeightClass
  Private m_ID As Integer
  Private m_Weight As Decimal
  Private m_Date As DateTime

  Public Sub New(ByVal id As Integer, ByVal weight As Decimal, _
                 ByVal currdate As DateTime)
    m_ID = id
    m_Weight = weight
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

  ''' <summary>
  ''' Weight is stored exactly as given, with no unit conversion or bounds.
  ''' </summary>
  Property Weight() As Decimal
    Get
      Return m_Weight
    End Get
    Set(ByVal Value As Decimal)
      m_Weight = Value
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
