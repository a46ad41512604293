''' <summary>
''' Describes one known medical condition by name, type and notes, with an ID. ToString returns the
''' name, so a list of these shows condition names.
''' </summary>
Public Class KnownCondition
  Private m_Condition As String
  Private m_Type As String
  Private m_Notes As String
  Private m_ID As Integer
  ''' <summary>
  ''' The ID comes first in the constructor even though its field is declared last. The three
  ''' strings follow in condition, type, notes order.
  ''' </summary>
  Public Sub New(ByVal id As Integer, ByVal condition As String, ByVal type As String, _
                 ByVal notes As String)
    m_Condition = condition
    m_Type = type
    m_Notes = notes
    m_ID = id
  End Sub

  Public Overrides Function ToString() As String
    Return m_Condition
  End Function

  Property Condition() As String
    Get
      Return m_Condition
    End Get
    Set(ByVal Value As String)
      m_Condition = Value
    End Set
  End Property

  Property Type() As String
    Get
      Return m_Type
    End Get
    Set(ByVal Value As String)
      m_Type = Value
    End Set
  End Property

  Property Notes() As String
    Get
      Return m_Notes
    End Get
    Set(ByVal Value As String)
      m_Notes = Value
    End Set
  End Property

  Property ID() As Integer
    Get
      Return m_ID
    End Get
    Set(ByVal Value As Integer)
      m_ID = Value
    End Set
  End Property
End Class
