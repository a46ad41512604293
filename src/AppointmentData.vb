''' <summary>
''' The Tag of a row in the appointment list: the hdAppointments id that the edit, remove and scan
''' buttons act on.
''' </summary>
Public Class AppointmentData
    Private m_ID As Integer

    Public Sub New(ByVal id As Integer)
        m_ID = id
    End Sub

    Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal Value As Integer)
            m_ID = Value
        End Set
    End Property
End Class
