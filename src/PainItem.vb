''' <summary>
''' Records one pain entry: its ID, an integer parent reference, a numeric level, the time it was
''' logged and the action taken. ToString returns the level for display.
''' </summary>
Public Class PainItem
  Private m_ID As Integer
  Private m_Parent As Integer
  ''' <summary>
  ''' The level is kept as text. The constructor and the Level setter turn the Integer into its
  ''' string form, which ToString returns, and the Level getter converts it back to Integer.
  ''' </summary>
  Private m_Level As String
  Private m_Date As DateTime
  Private m_Action As String

  Public Sub New(ByVal id As Integer, ByVal parent As Integer, ByVal level As Integer, _
                 ByVal currentdate As DateTime, ByVal action As String)
    m_ID = id
    m_Parent = parent
    m_Level = level
    m_Date = currentdate
    m_Action = action
  End Sub

  Public Overrides Function ToString() As String
    Return m_Level
  End Function

  Property ID() As Integer
    Get
      Return m_ID
    End Get
    Set(ByVal Value As Integer)
      m_ID = Value
    End Set
  End Property

  Property Parent() As Integer
    Get
      Return m_Parent
    End Get
    Set(ByVal Value As Integer)
      m_Parent = Value
    End Set
  End Property

  Property Level() As Integer
    Get
      Return m_Level
    End Get
    Set(ByVal Value As Integer)
      m_Level = Value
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

  Property Action() As String
    Get
      Return m_Action
    End Get
    Set(ByVal Value As String)
      m_Action = Value
    End Set
  End Property

End Class
