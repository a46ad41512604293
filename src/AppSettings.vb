Imports System.Data.OleDb

''' <summary>
''' One profile's options, kept in hdConfig by option name and userid: sizes and flags in val_int,
''' names and folders in val_text. Built for a userid, it loads what is stored; an option never
''' stored keeps its default, so a new profile starts with these.
''' </summary>
Public Class AppSettings
    Private m_UserID As Integer
    Private m_PrinterFont As String = SystemFonts.DefaultFont.Name
    Private m_PrinterFontSize As Integer = 10
    Private m_DefaultFont As String = SystemFonts.DefaultFont.Name
    Private m_DefaultFontSize As Integer = 10
    Private m_ColorScheme As String = "Light"
    Private m_BackupOnExit As Boolean = False
    Private m_BackupDirectory As String = ""
    Private m_CalorieDateTime As Boolean = False
    Private m_SodiumDateTime As Boolean = False

    Public Sub New(ByVal userid As Integer)
        m_UserID = userid
        LoadSettings()
    End Sub

    Public Sub LoadSettings()
        Try
            Dim db As New SysDB
            Dim rdr As OleDbDataReader = db.GetParamReader("select [option], val_int, val_text from hdConfig where userid = ?", m_UserID)
            ' Rows of other options (the charts' ranges and styles) fall through the Select.
            While rdr.Read()
                Select Case rdr("option").ToString()
                    Case "printerfont"
                        m_PrinterFont = rdr("val_text").ToString()
                    Case "printerfontsize"
                        m_PrinterFontSize = Convert.ToInt32(rdr("val_int"))
                    Case "defaultfont"
                        m_DefaultFont = rdr("val_text").ToString()
                    Case "defaultfontsize"
                        m_DefaultFontSize = Convert.ToInt32(rdr("val_int"))
                    Case "colorscheme"
                        m_ColorScheme = rdr("val_text").ToString()
                    Case "backuponexit"
                        m_BackupOnExit = Convert.ToBoolean(rdr("val_int"))
                    Case "backupdirectory"
                        m_BackupDirectory = rdr("val_text").ToString()
                    Case "caloriedatetime"
                        m_CalorieDateTime = Convert.ToBoolean(rdr("val_int"))
                    Case "sodiumdatetime"
                        m_SodiumDateTime = Convert.ToBoolean(rdr("val_int"))
                End Select
            End While
            rdr.Close()
            db.CloseConnection()
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Load Settings")
            ef.ShowDialog()
        End Try
    End Sub

    Public Sub SaveSettings()
        Try
            Dim db As New SysDB
            SaveOption(db, "printerfont", "val_text", m_PrinterFont)
            SaveOption(db, "printerfontsize", "val_int", m_PrinterFontSize)
            SaveOption(db, "defaultfont", "val_text", m_DefaultFont)
            SaveOption(db, "defaultfontsize", "val_int", m_DefaultFontSize)
            SaveOption(db, "colorscheme", "val_text", m_ColorScheme)
            SaveOption(db, "backuponexit", "val_int", If(m_BackupOnExit, 1, 0))
            SaveOption(db, "backupdirectory", "val_text", m_BackupDirectory)
            SaveOption(db, "caloriedatetime", "val_int", If(m_CalorieDateTime, 1, 0))
            SaveOption(db, "sodiumdatetime", "val_int", If(m_SodiumDateTime, 1, 0))
            db.CloseConnection()
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, "Save Settings")
            ef.ShowDialog()
        End Try
    End Sub

    ''' <summary>
    ''' Updates the profile's row for the option, and inserts it when there is none yet, so each
    ''' option keeps a single row per profile.
    ''' </summary>
    Private Sub SaveOption(ByVal db As SysDB, ByVal name As String, ByVal column As String, ByVal value As Object)
        Dim rdr As OleDbDataReader = db.GetParamReader("select id from hdConfig where [option] = ? and userid = ?", name, m_UserID)
        Dim found As Boolean = rdr.Read()
        rdr.Close()
        If found Then
            db.ExecuteParams("update hdConfig set " & column & " = ? where [option] = ? and userid = ?", value, name, m_UserID)
        Else
            db.ExecuteParams("insert into hdConfig([option], userid, " & column & ") values(?, ?, ?)", name, m_UserID, value)
        End If
    End Sub

    Property PrinterFont() As String
        Get
            Return m_PrinterFont
        End Get
        Set(ByVal Value As String)
            m_PrinterFont = Value
        End Set
    End Property

    Property PrinterFontSize() As Integer
        Get
            Return m_PrinterFontSize
        End Get
        Set(ByVal Value As Integer)
            m_PrinterFontSize = Value
        End Set
    End Property

    Property DefaultFont() As String
        Get
            Return m_DefaultFont
        End Get
        Set(ByVal Value As String)
            m_DefaultFont = Value
        End Set
    End Property

    Property DefaultFontSize() As Integer
        Get
            Return m_DefaultFontSize
        End Get
        Set(ByVal Value As Integer)
            m_DefaultFontSize = Value
        End Set
    End Property

    ''' <summary>Light, Medium or Dark, as the Options panel's list names them.</summary>
    Property ColorScheme() As String
        Get
            Return m_ColorScheme
        End Get
        Set(ByVal Value As String)
            m_ColorScheme = Value
        End Set
    End Property

    Property BackupOnExit() As Boolean
        Get
            Return m_BackupOnExit
        End Get
        Set(ByVal Value As Boolean)
            m_BackupOnExit = Value
        End Set
    End Property

    Property BackupDirectory() As String
        Get
            Return m_BackupDirectory
        End Get
        Set(ByVal Value As String)
            m_BackupDirectory = Value
        End Set
    End Property

    ''' <summary>The diet panel's chkShowDateTime, kept from one session to the next.</summary>
    Property CalorieDateTime() As Boolean
        Get
            Return m_CalorieDateTime
        End Get
        Set(ByVal Value As Boolean)
            m_CalorieDateTime = Value
        End Set
    End Property

    ''' <summary>The sodium chart's chkSodiumTimes, kept from one session to the next.</summary>
    Property SodiumDateTime() As Boolean
        Get
            Return m_SodiumDateTime
        End Get
        Set(ByVal Value As Boolean)
            m_SodiumDateTime = Value
        End Set
    End Property
End Class
