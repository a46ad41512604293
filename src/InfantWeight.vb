''' <summary>
''' One dated infant weight reading from hdInfantWeight, with the age it was taken at.
''' </summary>
Public Class InfantWeight
    ''' <summary>
    ''' The layout matches InfantLength, with Weight in place of Length, and the constructor takes
    ''' id, datestamp, age and weight in that order.
    ''' </summary>
    Private m_ID As Integer
    Private m_DateStamp As DateTime
    Private m_Age As Decimal
    Private m_Weight As Decimal

    Public Sub New(ByVal id As Integer, ByVal datestamp As DateTime, ByVal age As Decimal, ByVal weight As Decimal)
        m_ID = id
        m_DateStamp = datestamp
        m_Age = age
        m_Weight = weight
    End Sub

    Property ID() As Integer
        Get
            Return m_ID
        End Get
        Set(ByVal Value As Integer)
            m_ID = Value
        End Set
    End Property

    Property DateStamp() As DateTime
        Get
            Return m_DateStamp
        End Get
        Set(ByVal Value As DateTime)
            m_DateStamp = Value
        End Set
    End Property

    Property Age() As Decimal
        Get
            Return m_Age
        End Get
        Set(ByVal Value As Decimal)
            m_Age = Value
        End Set
    End Property

    ''' <summary>
    ''' Weight, like Age, is a Decimal with no range check here, so zero or negative values pass
    ''' through unchanged: New InfantWeight(1, Now, 0D, -1D) keeps -1.
    ''' </summary>
    Property Weight() As Decimal
        Get
            Return m_Weight
        End Get
        Set(ByVal Value As Decimal)
            m_Weight = Value
        End Set
    End Property
End Class
