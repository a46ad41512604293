''' <summary>
''' Holds one recommendation with a title, a timestamp and notes, keyed by an ID that has no setter.
''' ToString shows the title followed by the time and date.
''' </summary>
Public Class Recommendation
    Private m_id As Integer
    Private m_title As String
    Private m_datestamp As DateTime
    Private m_notes As String

    Public Sub New(ByVal id As Integer, ByVal title As String, ByVal datestamp As DateTime, ByVal notes As String)
        m_id = id
        m_title = title
        m_datestamp = datestamp
        m_notes = notes
    End Sub

    Public Overrides Function ToString() As String
        ' Both parts use the current culture's short formats, so the text varies by locale. The
        ' notes never appear.
        Return m_title & " (" & m_datestamp.ToShortTimeString & " on " & m_datestamp.ToShortDateString & ")"
    End Function

    ''' <summary>
    ''' The ID is set only by the constructor.
    ''' </summary>
    ReadOnly Property ID() As Integer
        Get
            Return m_id
        End Get
    End Property

    Property Title() As String
        Get
            Return m_title
        End Get
        Set(ByVal Value As String)
            m_title = Value
        End Set
    End Property

    Property DateStamp() As DateTime
        Get
            Return m_datestamp
        End Get
        Set(ByVal Value As DateTime)
            m_datestamp = Value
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
