''' <summary>
''' Registration details that MainForm_Load sets up.
''' </summary>
Public Class RegInfo
    Private m_Users As Integer

    Property Users() As Integer
        Get
            Return m_Users
        End Get
        Set(ByVal Value As Integer)
            m_Users = Value
        End Set
    End Property
End Class
