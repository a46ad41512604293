' Runs the main form with the command-line arguments unless another process shares this
' executable's name, and shows any exception escaping the form's message loop in an error dialog.
Imports System.IO

Public Class GalsaLiaApp
    <STAThread()> _
    Public Shared Sub Main(ByVal args() As String)
        Dim lookFor As String = Process.GetCurrentProcess.MainModule.ModuleName
        Dim processName As String = Path.GetFileNameWithoutExtension(lookFor)
        Dim processes As Process() = Process.GetProcessesByName(processName)
        ' The count includes this process itself, so more than one means another copy is already
        ' running.
        If processes.Length > 1 Then
            MessageBox.Show("GalsaLia!™ is already running.", "GalsaLia!™", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            System.Windows.Forms.Application.Exit()
        Else
            System.Windows.Forms.Application.EnableVisualStyles()
            Try
                Application.Run(New MainForm(args))
            Catch ex As Exception
                Dim errForm As ErrorForm
                errForm = New ErrorForm(ex, "")
                errForm.ShowDialog()
            End Try

        End If
    End Sub
End Class
