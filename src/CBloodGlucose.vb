''' <summary>
''' Holds one blood glucose reading: an integer ID, a Decimal sugar level and the DateTime of the
''' reading. All three are set by the constructor and each can be read and changed through a
''' property.
''' </summary>
Public Class CBloodGlucose
  Private m_ID As Integer
  Private m_SugarLevel As Decimal
  Private m_Date As DateTime

  Public Sub New(ByVal id As Integer, ByVal sugarlevel As Decimal, ByVal datestamp As DateTime)
    m_id = id
    m_SugarLevel = sugarlevel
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

  Property SugarLevel() As Decimal
    Get
      Return m_SugarLevel
    End Get
    Set(ByVal Value As Decimal)
      m_SugarLevel = Value
    End Set
  End Property

  ''' <summary>
  ''' CurrentDate returns the stamp passed to the constructor, not the present time, unless it is
  ''' reassigned.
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
