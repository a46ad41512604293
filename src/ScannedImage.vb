''' <summary>
''' Describes one scanned file: its ID, an integer reference ID, a description, a file name, a date
''' and a type string. It only holds these values and does no file access.
''' </summary>
Public Class ScannedImage
  Private m_ID As Integer
  Private m_RefID As Integer
  Private m_Description As String
  Private m_filename As String
  ''' <summary>
  ''' The date is held as a string. The constructor and the CurrentDate setter convert the DateTime
  ''' to text, and the getter converts that text back to a DateTime.
  ''' </summary>
  Private m_Date As String
  Private m_Type As String

  Public Sub New(ByVal id As Integer, ByVal refid As Integer, ByVal descr As String, ByVal filename As String, ByVal datestamp As DateTime, ByVal type As String)
    m_ID = id
    m_RefID = refid
    m_Description = descr
    m_filename = filename
    m_Date = datestamp
    m_Type = type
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
  ''' ReferenceID is an integer link stored as given; this class does not resolve it.
  ''' </summary>
  Property ReferenceID() As Integer
    Get
      Return m_RefID
    End Get
    Set(ByVal Value As Integer)
      m_RefID = Value
    End Set
  End Property

  Property Description() As String
    Get
      Return m_Description
    End Get
    Set(ByVal Value As String)
      m_Description = Value
    End Set
  End Property

  Property FileName() As String
    Get
      Return m_filename
    End Get
    Set(ByVal Value As String)
      m_filename = Value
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

  Property Type() As String
    Get
      Return m_Type
    End Get
    Set(ByVal Value As String)
      m_Type = Value
    End Set
  End Property
End Class
