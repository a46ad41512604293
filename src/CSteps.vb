''' <summary>
''' Holds one step count as an integer along with an ID and its date. All are set by the constructor
''' and each can be read and written through a property.
''' </summary>
Public Class CSteps
    Private m_ID As Integer
    Private m_Steps As Integer
    Private m_Date As DateTime

    Public Sub New(ByVal id As Integer, ByVal steps As Integer, ByVal currdate As DateTime)
    m_ID = id
    m_Steps = steps
    m_Date = currdate
  End Sub

  Property ID() As Integer
    Get
      Return m_ID
    End Get
    Set(ByVal Value As Integer)
      m_ID = Value
    End Set
  End Property

  Property Steps() As Integer
    Get
      Return m_Steps
    End Get
    Set(ByVal Value As Integer)
      m_Steps = Value
    End Set
  End Property

  ''' <summary>
  ''' CurrentDate is the date passed in, not the time of construction.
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
