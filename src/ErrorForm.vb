''' <summary>
''' Shown from the Catch blocks: the error's message and the context it came from (the SQL that
''' failed or the name of the action). OK closes it.
''' </summary>
Public Class ErrorForm

    Public Sub New(ByVal ex As Exception, ByVal context As String)
        MyBase.New()
        InitializeComponent()
        lblError.Text = ex.Message
        txtContext.Text = context
    End Sub

End Class
