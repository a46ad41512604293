''' <summary>
''' One vaccination from hdImmunizations. A new record not yet stored has ID -1.
''' </summary>
Public Class ImmuneRecord
    ''' <summary>
    ''' ID holds whatever the constructor was given, and nothing in this class assigns a stored ID,
    ''' so the -1 of a new record stays until ID is set.
    ''' </summary>
    Private m_ID As Integer
    Private m_Vaccination As String
    Private m_DateStamp As DateTime
    Private m_Notes As String

    Public Sub New(ByVal id As Integer, ByVal vaccination As String, ByVal datestamp As DateTime, ByVal notes As String)
        m_ID = id
        m_Vaccination = vaccination
        m_DateStamp = datestamp
        m_Notes = notes
    End Sub

    Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal Value As Integer)
            m_ID = Value
        End Set
    End Property

    Property Vaccination() As String
        Get
            Return m_Vaccination
        End Get
        Set(ByVal Value As String)
            m_Vaccination = Value
        End Set
    End Property

    ''' <summary>
    ''' DateStamp keeps the full DateTime passed in, including the time of day.
    ''' </summary>
    Property DateStamp() As DateTime
        Get
            Return m_DateStamp
        End Get
        Set(ByVal Value As DateTime)
            m_DateStamp = Value
        End Set
    End Property

    ''' <summary>
    ''' Vaccination and Notes are stored exactly as passed, including Nothing, because neither the
    ''' constructor nor the setters check or trim them.
    ''' </summary>
    Property Notes() As String
        Get
            Return m_Notes
        End Get
        Set(ByVal Value As String)
            m_Notes = Value
        End Set
    End Property
End Class
