''' <summary>
''' Records a food item with its calorie count, an ID, a date and a Decimal multiplier, and derives
''' RealCalories as that multiplier's percentage of the calories. The two constructors differ by
''' their fourth argument. A Decimal multiplier stamps the entry with the present time. A DateTime
''' keeps that date and sets the multiplier to -1, which RealCalories treats as no multiplier.
''' </summary>
Public Class CCalories
  Private m_ID As Integer
  Private m_FoodItem As String
  Private m_Calories As Integer
  Private m_Date As DateTime
  Private m_Multiplier As Decimal

  Public Sub New(ByVal id As Integer, ByVal fooditem As String, ByVal calories As Integer, ByVal multiplier As Decimal)
    m_ID = id
    m_FoodItem = fooditem
    m_Calories = calories
    ' Date.Now gives local time at the moment of construction.
    m_Date = Date.Now
    m_Multiplier = multiplier
  End Sub

  Public Sub New(ByVal id As Integer, ByVal fooditem As String, ByVal calories As Integer, ByVal currdate As DateTime)
    m_ID = id
    m_FoodItem = fooditem
    m_Calories = calories
    m_Date = currdate
    ' -1 marks "no multiplier"; any negative value makes RealCalories return an empty string.
    m_Multiplier = -1
  End Sub

  ''' <summary>
  ''' Returns only the food name, so any list or text display of the object shows that name.
  ''' </summary>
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

  Property Calories() As Integer
    Get
      Return m_Calories
    End Get
    Set(ByVal Value As Integer)
      m_Calories = Value
    End Set
  End Property

  ReadOnly Property RealCalories() As String
    Get
      ' Example: multiplier 150 and calories 200 give 150*200/100 = 300. Multiplier 50 and
      ' calories 25 give 12.5, which Convert.ToInt32 rounds to the even value 12.
      If m_Multiplier >= 0 Then
        Return Convert.ToString(Convert.ToInt32((m_Multiplier * m_Calories) / 100))
      Else
        Return ""
      End If
    End Get
  End Property
  Property CurrentDate() As DateTime
    Get
      Return m_Date
    End Get
    Set(ByVal Value As DateTime)
      m_Date = Value
    End Set
  End Property

  Property Multiplier() As Decimal
    Get
      Return m_Multiplier
    End Get
    Set(ByVal Value As Decimal)
      m_Multiplier = Value
    End Set
  End Property
End Class
