''' <summary>
''' One point to raise at an appointment, from hdDiscussion. PointID stays 0 until the point is
''' stored. The list shows its text.
''' </summary>
Public Class DiscussionPoint
    Private m_PointID As Integer
    Private m_PointText As String
    Private m_PointNotes As String

    Public Sub New(ByVal pointid As Integer, ByVal text As String, ByVal notes As String)
        m_PointID = pointid
        m_PointText = text
        m_PointNotes = notes
    End Sub

    Public Overrides Function ToString() As String
        Return m_PointText
    End Function

    Property PointID() As Integer
        Get
            Return m_PointID
        End Get
        Set(ByVal Value As Integer)
            m_PointID = Value
        End Set
    End Property

    Property PointText() As String
        Get
            Return m_PointText
        End Get
        Set(ByVal Value As String)
            m_PointText = Value
        End Set
    End Property

    Property PointNotes() As String
        Get
            Return m_PointNotes
        End Get
        Set(ByVal Value As String)
            m_PointNotes = Value
        End Set
    End Property
End Class
