''' <summary>
''' Records the sodium amount of one food item together with an ID and a date. ToString returns the
''' food name, so list displays show it.
''' </summary>
Public Class CSodium
  Private m_ID As Integer
  Private m_FoodItem As String
  Private m_Sodium As Integer
  Private m_Date As DateTime

  ''' <summary>
  ''' There is only one constructor, and the caller always supplies the date.
  ''' </summary>
  Public Sub New(ByVal id As Integer, ByVal fooditem As String, ByVal sodium As Integer, ByVal currdate As DateTime)
    m_ID = id
    m_FoodItem = fooditem
    m_Sodium = sodium
    m_Date = currdate
  End Sub

  Public Overrides Function ToString() As String
    Return m_FoodItem
  End Function

  Property ID() As Integer
    Get
      Return m_ID
    End Get
    Set(ByVal Value As Integer)
      m_ID = Value
    End Set
  End Property

  Property FoodItem() As String
    Get
      Return m_FoodItem
    End Get
    Set(ByVal Value As String)
      m_FoodItem = Value
    End Set
  End Property

  Property Sodium() As Integer
    Get
      Return m_Sodium
    End Get
    Set(ByVal Value As Integer)
      m_Sodium = Value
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
