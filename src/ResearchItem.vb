''' <summary>
''' Pairs an ID with a title for one research entry. ToString returns the title, so lists of these
''' display titles.
''' </summary>
Public Class ResearchItem
    Private m_ID As Integer
    Private m_Title As String

    Public Sub New(ByVal id As Integer, ByVal title As String)
      m_ID = id
      m_Title = title
    End Sub

    Public Overrides Function ToString() As String
      Return m_Title
    End Function

    Property ID() As Integer
      Get
        Return m_ID
      End Get
      Set(ByVal Value As Integer)
        m_ID = Value
      End Set
    End Property

    ''' <summary>
    ''' Title is also what ToString returns, so changing it changes the displayed text.
    ''' </summary>
    Property Title() As String
      Get
        Return m_Title
      End Get
      Set(ByVal Value As String)
        m_Title = Value
      End Set
    End Property
  End Class
