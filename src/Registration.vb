' Shows the registration dialog, which either takes a name, email and code or confirms an existing
' registration, and runs a trial countdown otherwise. On load it reads or creates a first-run
' timestamp under HKEY_CLASSES_ROOT and works out the days left in a 14-day trial. The caller
' supplies RegName, RegEmail and RegCodeNum before showing the form and reads them back, with
' IsRegistered, after an OK result. A single shared context menu serves all three text boxes, and
' the focus and click handlers make a box select all of its text when it is entered.
Imports Microsoft.Win32

Public Class Registration

    ''' <summary>
    ''' These three fields are shown in TextBox3, TextBox1 and TextBox2 on load. After a successful
    ''' check they are overwritten with the trimmed box contents.
    ''' </summary>
    Public RegName As String
    Public RegEmail As String
    Public RegCodeNum As String

    Public Supported As Boolean = False
    Public IsRegistered As Boolean = False
    ''' <summary>
    ''' Starts as True and is cleared only in Load, on the unregistered path while the trial has
    ''' days left. Button2 uses it to decide whether to exit the application.
    ''' </summary>
    Dim expired As Boolean = True
    Dim expiretime As Integer = 14
    Dim AppTitle As String = "GalsaLia!™"
    Dim token As String = "{3817A3D8-FF0F-44AC-ACCD-76732C7745C6}"

    Declare Function RegCodeMulti Lib "hdhelp.dll" (ByVal KeyName As String, ByVal Key As String, ByVal Code As String) As Boolean
    Declare Function RegCode Lib "hdhelp.dll" (ByVal KeyName As String, ByVal Key As String, ByVal Code As String) As Boolean


    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        TextBox1.ContextMenu = EditContext
        TextBox2.ContextMenu = EditContext
        TextBox3.ContextMenu = EditContext
    End Sub

    ''' <summary>
    ''' The first-run time in ticks, where one tick is 100 ns. It is kept in the registry value
    ''' "Root" so that the trial start survives restarts.
    ''' </summary>
    Dim dateticks As Long
    Private Sub Registration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Root As Long
        Dim CurTick As Long
        Dim DaysSince As Long
        Dim reg As RegistryKey
        Dim endDay As Date
        ' The first run creates the key and stamps it with the current time. Every later run reads
        ' that stamp back, so the trial clock is never reset while the key exists.
        reg = Microsoft.Win32.Registry.ClassesRoot.OpenSubKey(Me.token)
        If reg Is Nothing Then
            reg = Microsoft.Win32.Registry.ClassesRoot.CreateSubKey(Me.token)
            Me.dateticks = System.DateTime.Now.Ticks
            reg.SetValue("Root", dateticks)
        Else
            Me.dateticks = reg.GetValue("Root")
        End If
        reg.Close()
        CurTick = Date.Now.Ticks
        Root = Me.dateticks
        DaysSince = (CurTick - Root) / 10000000
        ' Ticks divided by 10,000,000 give seconds, then by 86,400 give days. Assigning the Double
        ' result to a Long rounds it, so 13.6 elapsed days becomes 14.
        DaysSince = (CurTick - Root) / 10000000 / 60 / 60 / 24
        ' 24*60*60*10,000,000 = 864,000,000,000 ticks per day. The trailing L keeps the product in
        ' Long, which avoids Integer overflow.
        endDay = New Date(Me.dateticks + (Me.expiretime * (24 * 60 * 60 * 10000000L)))

        PictureBox1.Hide()
        PictureBox1.Show()

        TextBox3.Text = RegName
        TextBox1.Text = RegEmail
        TextBox2.Text = RegCodeNum

        ' An empty stored code means the product is unregistered. The button is relabelled
        ' "&Register", which Button1_Click checks for.
        If RegCodeNum = "" Then
            TextBox1.ReadOnly = False
            TextBox2.ReadOnly = False
            TextBox3.ReadOnly = False
            Button1.Text = "&Register"
            RichTextBox1.Rtf = "{\rtf1\ansi{\fonttbl{\f0\fnil\fcharset0 Tahoma;}{\f1\froman\fcharset0 Tahoma;}{\f2\fnil\fcharset2 Symbol;}} {\colortbl ;\red128\green0\blue0;} \viewkind4\uc1\pard\sb100\sa100\b\f0\fs16 nag \cf1\b0 [nag]\cf0  \par \i v\i0  (\i past\i0  \b nagged\b0 , \i past participle\i0  \b nagged\b0 , \i present participle\i0  \b nag\'b7ging\b0 , \i 3rd person present singular\i0  \b nags\b0 ) \par \b 1. \b0  \i vti\i0  \b ask repeatedly: \b0 to ask or urge somebody persistently and annoyingly to do something.\line\b 2. \b0  \i vti\i0  \b keep criticizing: \b0 to complain repeatedly to somebody in an irritating way, for example, about some aspect of their behavior or appearance.\line\b 3. \b0\i vi\i0  \b be persistently painful or bothersome: \b0 to be a persistent cause of discomfort, anxiety, or unease.\par [Early 19th century. Originally \ldblquote to gnaw, nibble,\rdblquote  of uncertain origin: probably from Old Norse \i gnaga\i0  \ldblquote to bite\rdblquote  or Low German \i (g)naggen\i0  \ldblquote to irritate.\rdblquote ]\f1\par \par \pard\qc\ul\b\f0\fs17 3 Great Reasons to Register\ulnone\b0\par \pard\par \pard{\pntext\f2\'B7\tab}{\*\pn\pnlvlblt\pnf2\pnindent240{\pntxtb\'B7}}\fi-150\li240 Gets rid of this nag screen\par {\pntext\f2\'B7\tab}Helps us to improve this product\par {\pntext\f2\'B7\tab}It's very affordable!\par \pard\par Register today at http://www.heydocsoftware.example/ \par\par}"
            ' The check is strictly greater than. With expiretime 14, DaysSince 13 reads "1 day",
            ' 14 reads "0 days" and still counts as not expired, and 15 is expired.
            If DaysSince > expiretime Then
                expired = True
                Label4.Text = AppTitle & " is expired!"
            Else
                expired = False
                If expiretime - DaysSince = 1 Then
                    Label4.Text = AppTitle & " will expire in 1 day"
                Else
                    Label4.Text = AppTitle & " will expire in " & expiretime - DaysSince & " days."
                End If
            End If
        Else
            TextBox1.ReadOnly = False
            TextBox2.ReadOnly = False
            TextBox3.ReadOnly = False
            ' For a registered copy, the nag picture, text and link are hidden and the group box
            ' moves to the top. The form is shrunk to the group box height plus 44, and Button1
            ' shifts right by 42 to fill the gap left by the hidden Button2.
            PictureBox1.Visible = False
            RichTextBox1.Visible = False
            Label3.Visible = False
            GroupBox1.Top = 4
            Me.Height = GroupBox1.Height + 44
            Label4.Text = AppTitle & " is Registered!"
            Label4.Height = Label4.Height + 24
            LinkLabel1.Visible = False
            Button2.Hide()
            Button1.Left = Button1.Left + 42

        End If
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Only these two captions trigger validation. Any other caption simply closes the dialog
        ' with OK.
        If Button1.Text = "&Register" Or Button1.Text = "&OK" Then
            Dim regStatus As Boolean = False
            Dim supportedVersion As Boolean = False
            Dim nOldVersion As Boolean
            ' RegCodeMulti is tried first, and if it passes, supportedVersion stays False. Only
            ' when it fails is RegCode tried, and a pass there marks the version as supported. The
            ' name is passed as typed, while the email and code are trimmed.
            If Me.RegCodeMulti(TextBox3.Text, TextBox1.Text.Trim, TextBox2.Text.Trim) = True Then
                regStatus = True
            Else
                If RegCode(TextBox3.Text, TextBox1.Text.Trim, TextBox2.Text.Trim) = True Then
                    regStatus = True
                    supportedVersion = True
                End If
            End If

            If regStatus = True Then

                nOldVersion = False
                ' The title bar and the success message are updated only when the code differs
                ' from the one already held. Re-confirming the same code closes the dialog
                ' silently.
                If RegCodeNum <> TextBox2.Text.Trim Then
                    nOldVersion = True
                End If

                RegName = TextBox3.Text.Trim
                RegEmail = TextBox1.Text.Trim
                RegCodeNum = TextBox2.Text.Trim

                If nOldVersion Then
                    ' Owner must be a MainForm. If the dialog was shown without an owner,
                    ' ParentWin is Nothing and setting its Text throws.
                    Dim ParentWin As MainForm = Owner
                    If supportedVersion Then
                        ParentWin.Text = AppTitle & " — Registered to: " & RegName
                    Else
                        If regStatus = True Then
                            ParentWin.Text = AppTitle & " — Unsupported Version: " & RegName
                        Else
                            ParentWin.Text = AppTitle & " — Unregistered Version"
                        End If
                    End If

                    MessageBox.Show(AppTitle & " was successfully registered!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If

                IsRegistered = True
                Me.DialogResult = DialogResult.OK
            Else

                ' After a failed check the dialog stays open, and the email box is selected and
                ' focused for re-entry.
                MessageBox.Show("Invalid Registration Code!", AppTitle, MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                TextBox1.SelectAll()
                TextBox1.Focus()

            End If
        Else
            Me.DialogResult = DialogResult.OK
        End If
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        If LinkLabel1.Text.StartsWith("Upgrade") Then
            System.Diagnostics.Process.Start("http://www.heydocsoftware.example/")
        Else
            System.Diagnostics.Process.Start("http://www.heydocsoftware.example/")
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' When the trial has not expired, this handler does nothing here.
        If expired Then
            Application.Exit()
        End If
    End Sub

    Private Sub EditContext_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles EditContext.Popup
        ' The menu items start disabled in the designer and are enabled or disabled here from
        ' the box's current state.
        Dim ctx As ContextMenu = sender
        ' One ContextMenu is attached to all three boxes in New. SourceControl tells which box
        ' opened it, and every menu handler below reaches that same box through item.Parent.
        Dim c As TextBox = ctx.SourceControl

        'enable options depending on controls state
        miUndo.Enabled = c.CanUndo
        miPaste.Enabled = Clipboard.ContainsText
        ' Cut, Copy and Delete are enabled only when some text is selected.
        miCut.Enabled = c.SelectionLength > 0
        miCopy.Enabled = c.SelectionLength > 0
        miDelete.Enabled = c.SelectionLength > 0

        miSelectAll.Enabled = True

    End Sub


    Private Sub miSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miSelectAll.Click
        Dim item As System.Windows.Forms.MenuItem = sender
        Dim ctx As System.Windows.Forms.ContextMenu = item.Parent
        Dim c As System.Windows.Forms.TextBox = ctx.SourceControl


        c.SelectAll()
    End Sub

    Private Sub miUndo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miUndo.Click
        Dim item As System.Windows.Forms.MenuItem = sender
        Dim ctx As System.Windows.Forms.ContextMenu = item.Parent
        Dim c As System.Windows.Forms.TextBox = ctx.SourceControl


        c.Undo()

    End Sub

    Private Sub miCut_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCut.Click
        Dim item As System.Windows.Forms.MenuItem = sender
        Dim ctx As System.Windows.Forms.ContextMenu = item.Parent
        Dim c As System.Windows.Forms.TextBox = ctx.SourceControl


        c.Cut()
    End Sub

    Private Sub miCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim item As System.Windows.Forms.MenuItem = sender
        Dim ctx As System.Windows.Forms.ContextMenu = item.Parent
        Dim c As System.Windows.Forms.TextBox = ctx.SourceControl


        c.Copy()
    End Sub

    Private Sub miPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Dim item As System.Windows.Forms.MenuItem = sender
        Dim ctx As System.Windows.Forms.ContextMenu = item.Parent
        Dim c As System.Windows.Forms.TextBox = ctx.SourceControl

        c.Paste()

    End Sub

    Private Sub miDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Dim item As System.Windows.Forms.MenuItem = sender
        Dim ctx As System.Windows.Forms.ContextMenu = item.Parent
        Dim c As System.Windows.Forms.TextBox = ctx.SourceControl

        ' Deletion replaces the selection with an empty string rather than going through the
        ' clipboard.
        c.SelectedText = ""
    End Sub

    Private Sub TextBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Click, TextBox2.Click, TextBox1.Click
        ' The three Click, Enter, GotFocus and Leave handlers share a two-step protocol. Enter
        ' selects all and sets Tag to "enter", and the first Click afterwards selects all again
        ' and clears the tag. That way, a mouse click that enters a box still ends with the whole
        ' text selected, while later clicks position the caret normally.
        If sender Is Nothing Then GoTo invalid_sender
        Dim theText As TextBox = sender
        ' Tag.ToString assumes Tag is not Nothing. Enter sets it before any click reaches the box.
        If theText.Tag.ToString = "enter" Then theText.SelectAll() : theText.Tag = ""
invalid_sender:
    End Sub

    Private Sub TextBox1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Enter, TextBox2.Enter, TextBox1.Enter
        If sender Is Nothing Then GoTo invalid_sender
        Dim theText As TextBox = sender
        theText.SelectAll()
        theText.Tag = "enter"
invalid_sender:
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.GotFocus, TextBox2.GotFocus, TextBox1.GotFocus
        If sender Is Nothing Then GoTo invalid_sender
        Dim theText As TextBox = sender
        theText.SelectAll()
invalid_sender:
    End Sub

    Private Sub TextBox1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox3.Leave, TextBox2.Leave, TextBox1.Leave
        If sender Is Nothing Then GoTo invalid_sender
        Dim theText As TextBox = sender
        ' Clearing the tag on Leave keeps a stale "enter" marker from re-selecting on a later
        ' click.
        theText.Tag = ""
invalid_sender:
    End Sub

End Class
