''' <summary>
''' Names one pain topic with an ID and a title. The Topic property reads and writes that title, and
''' ToString returns it for display.
''' </summary>
Public Class PainTopic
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


 Property Topic() As String
   Get
     Return m_Title
   End Get
   Set(ByVal Value As String)
     m_Title = Value
   End Set
 End Property
End Class
