''' <summary>
''' Holds one doctor's name parts, credentials, practice, phone, address and notes as strings, plus
''' a read-only ID. ToString assembles a display name from the title, names and credentials,
''' skipping empty parts. IsEqual compares every field except the ID to tell whether two records
''' carry identical content.
''' </summary>
Public Class DoctorInfo
    Private m_id As Integer
    Private m_firstname As String
    Private m_middle As String
    Private m_lastname As String
	Private m_title As String
	Private m_creds As String
    Private m_type As String
    Private m_practice As String
    Private m_phone As String
	Private m_address As String
	Private m_notes As String

	''' <summary>
	''' Every parameter after ID is String, so a call with misordered arguments (for example Title
	''' and Creds swapped) still compiles.
	''' </summary>
	Public Sub New(ByVal ID As Integer, ByVal FirstName As String, ByVal Middle As String, ByVal LastName As String, ByVal Title As String, ByVal Creds As String, ByVal PType As String, ByVal Practice As String, ByVal Phone As String, ByVal Address As String, ByVal Notes As String)
		m_id = ID
		m_firstname = FirstName
		m_middle = Middle
		m_lastname = LastName
		m_type = PType
		m_practice = Practice
		m_title = Title
		m_creds = Creds
		m_phone = Phone
		m_address = Address
		m_notes = Notes
	End Sub

	''' <summary>
	''' Each non-empty part is appended after a space and the result is trimmed, so an empty title
	''' leaves no leading space. Example: title Dr., first F, last L and creds MD give "Dr. F L,
	''' MD".
	''' </summary>
	Public Overrides Function ToString() As String
		Dim s As String = ""
		' The comparison uses VB string semantics, where Nothing also counts as empty, so an unset
		' part is skipped.
		If m_title <> "" Then
			s = m_title
		End If
		If m_firstname <> "" Then
			s = (s & " " & m_firstname).Trim()
		End If
		If m_middle <> "" Then
			s = (s & " " & m_middle).Trim()
		End If
		If m_lastname <> "" Then
			s = (s & " " & m_lastname).Trim()
		End If
		If m_creds <> "" Then
			' Credentials follow a comma. If every name part is empty, the result still starts
			' with the comma, as in ", MD".
			s = (s & ", " & m_creds).Trim()
		End If
		Return s
	End Function

  ''' <summary>
  ''' d must not be Nothing. The order of the checks only decides which mismatch returns first; the
  ''' result does not change.
  ''' </summary>
  Public Function IsEqual(ByVal d As DoctorInfo) As Boolean
    If d.FirstName <> m_firstname Then Return False
    If d.MiddleInitial <> m_middle Then Return False
    If d.LastName <> m_lastname Then Return False
    If d.Title <> m_title Then Return False
    If d.Credentials <> m_creds Then Return False
    If d.PracticeType <> m_type Then Return False
    If d.Practice <> m_practice Then Return False
    If d.Phone <> m_phone Then Return False
    If d.Address <> m_address Then Return False
    If d.Notes <> m_notes Then Return False

    Return True
  End Function

  ''' <summary>
  ''' ID has no setter: the constructor fixes it, and IsEqual leaves it out.
  ''' </summary>
  ReadOnly Property ID() As Integer
    Get
      Return m_id
    End Get
  End Property

	Property FirstName() As String
		Get
			Return m_firstname
		End Get
		Set(ByVal Value As String)
			m_firstname = Value
		End Set
  End Property

  ''' <summary>
  ''' MiddleInitial reads and writes the middle field, which ToString places between the first and
  ''' last names.
  ''' </summary>
  Property MiddleInitial() As String
    Get
      Return m_middle
    End Get
    Set(ByVal Value As String)
      m_middle = Value
    End Set
  End Property

	Property LastName() As String
		Get
			Return m_lastname
		End Get
		Set(ByVal Value As String)
			m_lastname = Value
		End Set
	End Property

	Property Title() As String
		Get
			Return m_title
		End Get
		Set(ByVal Value As String)
			m_title = Value
		End Set
	End Property

	Property Credentials() As String
		Get
			Return m_creds
		End Get
		Set(ByVal Value As String)
			m_creds = Value
		End Set
	End Property

	Property PracticeType() As String
		Get
			Return m_type
		End Get
		Set(ByVal Value As String)
			m_type = Value
		End Set
	End Property

	Property Practice() As String
		Get
			Return m_practice
		End Get
		Set(ByVal Value As String)
			m_practice = Value
		End Set
	End Property

	Property Phone() As String
		Get
			Return m_phone
		End Get
		Set(ByVal Value As String)
			m_phone = Value
		End Set
	End Property

	Property Address() As String
		Get
			Return m_address
		End Get
		Set(ByVal Value As String)
			m_address = Value
		End Set
	End Property

	Property Notes() As String
		Get
			Return m_notes
		End Get
		Set(ByVal Value As String)
			m_notes = Value
		End Set
	End Property
End Class
