''' <summary>
''' One supplement taken. ID is read-only after construction.
''' </summary>
Public Class Supplement
  Private m_id As Integer
  Private m_sname As String
  Private m_dosage As String
  Private m_frequency As Integer
  Private m_directions As String
  Private m_current As Boolean
  ''' <summary>
  ''' Each argument is copied straight into its field, so any string may be Nothing and Frequency
  ''' may be zero or negative.
  ''' </summary>
  Sub New(ByVal ID As Integer, ByVal SuppName As String, ByVal Dosage As String, ByVal Frequency As Integer, _
          ByVal Directions As String, ByVal Current As Boolean)
    m_id = ID
    m_sname = SuppName
    m_dosage = Dosage
    m_frequency = Frequency
    m_directions = Directions
    m_current = Current
  End Sub

  ''' <summary>
  ''' Lists show only the supplement name.
  ''' </summary>
  Public Overrides Function ToString() As String
    Return m_sname
  End Function

  ''' <summary>
  ''' Compares name, dosage, frequency, directions and the Current flag, but not ID. s must not be
  ''' Nothing.
  ''' </summary>
  Public Function IsEqual(ByVal s As Supplement) As Boolean
    ' VB string comparison treats Nothing and an empty string as equal, and its case sensitivity
    ' follows the project's Option Compare setting.
    If s.SupplementName <> m_sname Then Return False
    If s.Dosage <> m_dosage Then Return False
    ' The comparison stops at the first field that differs. For example, two supplements with IDs
    ' 3 and 7 but the same other fields return True.
    If s.Frequency <> m_frequency Then Return False
    If s.Directions <> m_directions Then Return False
    If s.Current <> m_current Then Return False

    Return True
  End Function

  ''' <summary>
  ''' The ID has no setter, so it keeps the value from the constructor even when every other field
  ''' is edited.
  ''' </summary>
  ReadOnly Property ID() As Integer
    Get
      Return m_id
    End Get
  End Property

  Property SupplementName() As String
    Get
      Return m_sname
    End Get
    Set(ByVal Value As String)
      ' Renaming a supplement also changes what ToString shows in lists.
      m_sname = Value
    End Set
  End Property

  Property Dosage() As String
    Get
      Return m_dosage
    End Get
    Set(ByVal Value As String)
      m_dosage = Value
    End Set
  End Property

  Property Frequency() As Integer
    Get
      Return m_frequency
    End Get
    Set(ByVal Value As Integer)
      m_frequency = Value
    End Set
  End Property

  Property Directions() As String
    Get
      Return m_directions
    End Get
    Set(ByVal Value As String)
      m_directions = Value
    End Set
  End Property

  Property Current() As Boolean
    Get
      Return m_current
    End Get
    Set(ByVal Value As Boolean)
      m_current = Value
    End Set
  End Property
End Class
