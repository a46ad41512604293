''' <summary>
''' Holds one daily entry within a cycle: its own ID, the cycle ID it belongs to, a date, a flow
''' description, an integer count of changes and notes. ToString renders the date and flow for
''' display. IsEqual compares the entry's content and ignores both IDs.
''' </summary>
Public Class CPeriodDetail
  Private m_ID As Integer
  Private m_CycleID As Integer
  Private m_Date As DateTime
  Private m_Flow As String
  Private m_Changes As Integer
  Private m_Notes As String

  Public Sub New(ByVal id As Integer, ByVal cycleid As Integer, ByVal datestamp As DateTime, ByVal flow As String, _
                 ByVal changes As Integer, ByVal notes As String)
    m_ID = id
    m_CycleID = cycleid
    m_Date = datestamp
    m_Flow = flow
    m_Changes = changes
    m_Notes = notes
  End Sub

  Public Overrides Function ToString() As String
    ' M/d/yyyy drops leading zeros on month and day, and the slash becomes the current culture's
    ' date separator.
    Return m_Date.ToString("M/d/yyyy") & " (" & m_Flow & ")"
  End Function


  ''' <summary>
  ''' pd must not be Nothing, since its properties are read directly.
  ''' </summary>
  Public Function IsEqual(ByVal pd As CPeriodDetail) As Boolean
    ' The full DateTime is compared, so two entries on the same day with different times are
    ' unequal. The string fields use VB comparison, where Nothing equals an empty string.
    If pd.CurrentDate <> m_Date Then Return False
    If pd.Flow <> m_Flow Then Return False
    If pd.Changes <> m_Changes Then Return False
    If pd.Notes <> m_Notes Then Return False

    Return True
  End Function

  Property ID() As Integer
    Get
      Return m_ID
    End Get
    Set(ByVal Value As Integer)
      m_ID = Value
    End Set
  End Property

  Property CycleID() As Integer
    Get
      Return m_CycleID
    End Get
    Set(ByVal Value As Integer)
      m_CycleID = Value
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

  Property Flow() As String
    Get
      Return m_Flow
    End Get
    Set(ByVal Value As String)
      m_Flow = Value
    End Set
  End Property

  Property Changes() As Integer
    Get
      Return m_Changes
    End Get
    Set(ByVal Value As Integer)
      m_Changes = Value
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
End Class
