''' <summary>
''' Holds one prescription: its name, the doctor's name and phone, prescription number, amount as
''' text with a separate integer unit, directions, side effects and a current flag. The ID is fixed
''' at construction. ToString shows the name, and IsEqual compares every other field to tell whether
''' two instances carry the same content.
''' </summary>
Public Class Prescription
  Private m_id As Integer
  Private m_pname As String
  Private m_docname As String
	Private m_docphone As String
	Private m_pnumber As String
	Private m_amount As String
	Private m_unit As Integer
  Private m_directions As String
  Private m_current As Boolean
  Private m_sideeffects As String
  ''' <summary>
  ''' The doctor name, phone, prescription number and amount are all String, so they must be passed
  ''' in exactly this order; a swap compiles and stores the values in the wrong fields.
  ''' </summary>
  Sub New(ByVal ID As Integer, ByVal PrescName As String, ByVal DocName As String, ByVal DocPhone As String, _
          ByVal PrescNo As String, ByVal Amount As String, ByVal Unit As Integer, ByVal Directions As String, ByVal Current As Boolean, ByVal sideeffects As String)
    m_id = ID
    m_pname = PrescName
		m_docname = DocName
		m_docphone = DocPhone
    m_pnumber = PrescNo
    m_amount = Amount
    m_unit = Unit
    m_directions = Directions
    m_current = Current
    m_sideeffects = sideeffects
  End Sub

	Public Overrides Function ToString() As String
		Return m_pname
	End Function

  ''' <summary>
  ''' p must not be Nothing. String fields use VB comparison, where Nothing and an empty string are
  ''' equal; Unit and Current compare by value.
  ''' </summary>
  Public Function IsEqual(ByVal p As Prescription) As Boolean
    If p.PrescriptionName <> m_pname Then Return False
    If p.DoctorName <> m_docname Then Return False
    If p.DoctorPhone <> m_docphone Then Return False
    If p.PrescriptionNumber <> m_pnumber Then Return False
    If p.Amount <> m_amount Then Return False
    If p.Unit <> m_unit Then Return False
    If p.Directions <> m_directions Then Return False
    If p.Current <> m_current Then Return False
    If p.SideEffects <> m_sideeffects Then Return False

    Return True
  End Function


  ''' <summary>
  ''' No setter: the ID comes only from the constructor, and IsEqual ignores it.
  ''' </summary>
  ReadOnly Property ID() As Integer
    Get
      Return m_id
    End Get
  End Property

  Property PrescriptionName() As String
    Get
      Return m_pname
    End Get
    Set(ByVal Value As String)
      m_pname = Value
    End Set
  End Property

  Property DoctorName() As String
    Get
      Return m_docname
    End Get
    Set(ByVal Value As String)
      m_docname = Value
    End Set
  End Property

  Property DoctorPhone() As String
    Get
      Return m_docphone
    End Get
    Set(ByVal Value As String)
      m_docphone = Value
    End Set
  End Property

  Property PrescriptionNumber() As String
    Get
      Return m_pnumber
    End Get
    Set(ByVal Value As String)
      m_pnumber = Value
    End Set
  End Property

  ''' <summary>
  ''' Amount is free text, while Unit is a separate Integer that this class stores without
  ''' interpreting.
  ''' </summary>
  Property Amount() As String
    Get
      Return m_amount
    End Get
    Set(ByVal Value As String)
      m_amount = Value
    End Set
  End Property

  Property Unit() As Integer
    Get
      Return m_unit
    End Get
    Set(ByVal Value As Integer)
      m_unit = Value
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

  ''' <summary>
  ''' Current is a flag stored as given and included in IsEqual.
  ''' </summary>
  Property Current() As Boolean
    Get
      Return m_current
    End Get
    Set(ByVal Value As Boolean)
      m_current = Value
    End Set
  End Property

  Property SideEffects() As String
    Get
      Return m_sideeffects
    End Get
    Set(ByVal Value As String)
      m_sideeffects = Value
    End Set
  End Property
End Class
