''' <summary>
''' Asks for the range of days whose chart data is printed: datefrom to dateto, both days
''' included by the caller.
''' </summary>
Public Class PrintChartData

    Public ReadOnly Property datefrom() As Date
        Get
            Return dtFrom.Value
        End Get
    End Property

    Public ReadOnly Property dateto() As Date
        Get
            Return dtTo.Value
        End Get
    End Property

End Class
