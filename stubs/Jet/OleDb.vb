' Stands in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0), which does not exist here: the
' System.Data.OleDb classes the program calls, with only the members it calls, handing on to
' SQLite (Mono.Data.Sqlite). The program's Jet SQL runs unchanged: #...# date literals, + between
' strings and the Jet functions the SQL calls (cvdate, cstr, month, day, year) are translated or
' registered here. Dates are stored as 'yyyy-MM-dd HH:mm:ss' text, so they compare in date order.
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>
    ''' The connection string's Data Source names the SQLite file (backslashes become '/'); the
    ''' password is ignored. A file that does not exist yet is made from data.sql, the schema script
    ''' beside the assembly that holds this class.
    ''' </summary>
    Public Class OleDbConnection
        Implements IDisposable

        ''' <summary>
        ''' Test hook: when set, the file named by Data Source is taken from this folder instead
        ''' (same file name). TestEnv.FreshData sets it.
        ''' </summary>
        Public Shared Property DataFolder As String

        Public Property ConnectionString As String

        Friend Lite As SqliteConnection

        Shared Sub New()
            SqliteFunction.RegisterFunction(GetType(JetCVDate))
            SqliteFunction.RegisterFunction(GetType(JetCStr))
            SqliteFunction.RegisterFunction(GetType(JetMonth))
            SqliteFunction.RegisterFunction(GetType(JetDay))
            SqliteFunction.RegisterFunction(GetType(JetYear))
        End Sub

        Public ReadOnly Property State As ConnectionState
            Get
                If Lite Is Nothing Then Return ConnectionState.Closed
                Return Lite.State
            End Get
        End Property

        Public Sub Open()
            Dim file As String = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase).Groups(1).Value.Replace("\"c, "/"c)
            If DataFolder IsNot Nothing Then file = Path.Combine(DataFolder, Path.GetFileName(file))
            Dim isNew As Boolean = Not IO.File.Exists(file)
            Lite = New SqliteConnection("Data Source=" & file & ";Version=3")
            Lite.Open()
            If isNew Then
                Dim script As String = Path.Combine(Path.GetDirectoryName(GetType(OleDbConnection).Assembly.Location), "data.sql")
                Using cmd As New SqliteCommand(IO.File.ReadAllText(script), Lite)
                    cmd.ExecuteNonQuery()
                End Using
            End If
        End Sub

        Public Sub Close()
            If Lite IsNot Nothing Then Lite.Close()
        End Sub

        ''' <summary>State always reads the SQLite connection's own state, so there is nothing to refresh.</summary>
        Public Sub ResetState()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Lite IsNot Nothing Then Lite.Dispose()
        End Sub

        ''' <summary>SQLite connections are not pooled here: each Close lets go of the file.</summary>
        Public Shared Sub ReleaseObjectPool()
        End Sub

    End Class

    Public Class OleDbParameter
        Public Property ParameterName As String
        Public Property Value As Object

        Public Sub New(ByVal name As String, ByVal value As Object)
            ParameterName = name
            Me.Value = value
        End Sub
    End Class

    ''' <summary>Parameters bind in order to the ? placeholders, as Jet binds them.</summary>
    Public Class OleDbParameterCollection
        Inherits Global.System.Collections.ObjectModel.Collection(Of OleDbParameter)

        Public Function AddWithValue(ByVal name As String, ByVal value As Object) As OleDbParameter
            Dim p As New OleDbParameter(name, value)
            Add(p)
            Return p
        End Function
    End Class

    Public Class OleDbCommand
        Private ReadOnly m_Sql As String
        Private ReadOnly m_Connection As OleDbConnection
        Private ReadOnly m_Parameters As New OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal conn As OleDbConnection)
            m_Sql = sql
            m_Connection = conn
        End Sub

        Public ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return m_Parameters
            End Get
        End Property

        ''' <summary>All rows are read at once and the SQLite reader is closed, so an open reader
        ''' holds no lock on the file while the program writes through another connection.</summary>
        Public Function ExecuteReader() As OleDbDataReader
            Using cmd As SqliteCommand = MakeCommand(m_Sql), r As SqliteDataReader = cmd.ExecuteReader()
                Return New OleDbDataReader(r)
            End Using
        End Function

        ''' <summary>
        ''' After an insert or update, the date columns of that table that were given as quoted text
        ''' in the current culture (as AddWeight writes DateTimePicker1.Value), which Jet converts on
        ''' the way in, are turned into stored dates the same way.
        ''' </summary>
        Public Function ExecuteNonQuery() As Integer
            Dim n As Integer
            Using cmd As SqliteCommand = MakeCommand(m_Sql)
                n = cmd.ExecuteNonQuery()
            End Using
            Dim m As Match = Regex.Match(m_Sql, "^\s*(?:insert\s+into|update)\s+\[?(\w+)", RegexOptions.IgnoreCase)
            If m.Success Then
                For Each col As String In DateColumns(m.Groups(1).Value)
                    Using cmd As New SqliteCommand("update [" & m.Groups(1).Value & "] set [" & col & "] = cvdate([" & col & "]) where typeof([" & col & "]) = 'text' and [" & col & "] not like '____-__-__ __:__:__'", m_Connection.Lite)
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            End If
            Return n
        End Function

        Private Function DateColumns(ByVal table As String) As List(Of String)
            Dim cols As New List(Of String)
            Using cmd As New SqliteCommand("pragma table_info([" & table & "])", m_Connection.Lite), r As SqliteDataReader = cmd.ExecuteReader()
                While r.Read()
                    If String.Equals(r("type").ToString(), "DATETIME", StringComparison.OrdinalIgnoreCase) Then cols.Add(r("name").ToString())
                End While
            End Using
            Return cols
        End Function

        Private Function MakeCommand(ByVal sql As String) As SqliteCommand
            Dim cmd As New SqliteCommand(Translate(sql), m_Connection.Lite)
            For Each p As OleDbParameter In m_Parameters
                Dim v As Object = p.Value
                If v Is Nothing Then
                    v = DBNull.Value
                ElseIf TypeOf v Is DateTime Then
                    v = JetDate.ToText(CDate(v))
                ElseIf TypeOf v Is Boolean Then
                    v = If(CBool(v), 1, 0)
                ElseIf TypeOf v Is Decimal Then
                    v = Convert.ToDouble(v)
                End If
                cmd.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Return cmd
        End Function

        ''' <summary>
        ''' Jet SQL to SQLite: a #...# date literal becomes stored-date text, and + next to a string
        ''' literal becomes ||. Quoted strings and [names] pass unchanged.
        ''' </summary>
        Friend Shared Function Translate(ByVal sql As String) As String
            Dim sb As New StringBuilder
            Dim afterString As Boolean = False
            Dim i As Integer = 0
            While i < sql.Length
                Dim c As Char = sql(i)
                Dim j As Integer
                Select Case c
                    Case "'"c
                        j = i + 1
                        While j < sql.Length - 1 AndAlso Not (sql(j) = "'"c AndAlso sql(j + 1) <> "'"c)
                            j += If(sql(j) = "'"c, 2, 1)
                        End While
                        j = Math.Min(j, sql.Length - 1)
                        sb.Append(sql, i, j - i + 1)
                        afterString = True
                        i = j + 1
                        Continue While
                    Case "["c, "#"c
                        j = sql.IndexOf(If(c = "["c, "]"c, "#"c), i + 1)
                        If j < 0 Then j = sql.Length - 1
                        Dim d As DateTime
                        If c = "#"c AndAlso j > i AndAlso JetDate.TryParse(sql.Substring(i + 1, j - i - 1), d) Then
                            sb.Append("'" & JetDate.ToText(d) & "'")
                        Else
                            sb.Append(sql, i, j - i + 1)
                        End If
                        afterString = False
                        i = j + 1
                        Continue While
                    Case "+"c
                        If afterString OrElse sql.Substring(i + 1).TrimStart().StartsWith("'") Then
                            sb.Append("||")
                        Else
                            sb.Append(c)
                        End If
                    Case Else
                        sb.Append(c)
                End Select
                If Not Char.IsWhiteSpace(c) Then afterString = False
                i += 1
            End While
            Return sb.ToString()
        End Function

    End Class

    ''' <summary>
    ''' Holds every row of the result. Values come back as Jet gives them: stored dates as DateTime,
    ''' yes/no columns as Boolean, whole numbers as Integer, NULL as DBNull.
    ''' </summary>
    Public Class OleDbDataReader
        Friend ReadOnly Names As New List(Of String)
        Friend ReadOnly Rows As New List(Of Object())
        Private m_Row As Integer = -1

        Friend Sub New(ByVal r As SqliteDataReader)
            For i As Integer = 0 To r.FieldCount - 1
                Names.Add(r.GetName(i))
            Next
            While r.Read()
                Dim row(r.FieldCount - 1) As Object
                For i As Integer = 0 To r.FieldCount - 1
                    Dim v As Object = r.GetValue(i)
                    If TypeOf v Is Long AndAlso CLng(v) >= Integer.MinValue AndAlso CLng(v) <= Integer.MaxValue Then
                        v = CInt(v)
                    ElseIf TypeOf v Is String AndAlso JetDate.IsText(CStr(v)) Then
                        v = JetDate.FromText(CStr(v))
                    End If
                    row(i) = v
                Next
                Rows.Add(row)
            End While
        End Sub

        Public Function Read() As Boolean
            m_Row += 1
            Return m_Row < Rows.Count
        End Function

        ''' <summary>As in Jet, a value asked for with no current row throws.</summary>
        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Dim i As Integer = Names.FindIndex(Function(n) String.Equals(n, name, StringComparison.OrdinalIgnoreCase))
                If i < 0 Then Throw New IndexOutOfRangeException(name)
                If m_Row < 0 OrElse m_Row >= Rows.Count Then Throw New InvalidOperationException("No data exists for the row/column.")
                Return Rows(m_Row)(i)
            End Get
        End Property

        Public ReadOnly Property IsClosed As Boolean

        Public Sub Close()
            _IsClosed = True
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Private ReadOnly m_Command As OleDbCommand

        Public Sub New(ByVal sql As String, ByVal conn As OleDbConnection)
            m_Command = New OleDbCommand(sql, conn)
        End Sub

        ''' <summary>Each column takes the type of its values (Object when they differ or are all NULL).</summary>
        Public Function Fill(ByVal ds As DataSet, ByVal tableName As String) As Integer
            Dim r As OleDbDataReader = m_Command.ExecuteReader()
            Dim t As New DataTable(tableName)
            For i As Integer = 0 To r.Names.Count - 1
                Dim type As Type = Nothing
                For Each row As Object() In r.Rows
                    If IsDBNull(row(i)) Then Continue For
                    If type Is Nothing Then type = row(i).GetType()
                    If type IsNot row(i).GetType() Then type = GetType(Object)
                Next
                t.Columns.Add(r.Names(i), If(type, GetType(Object)))
            Next
            For Each row As Object() In r.Rows
                t.Rows.Add(row)
            Next
            ds.Tables.Add(t)
            Return t.Rows.Count
        End Function
    End Class

    ''' <summary>Dates as Jet reads them and as they are stored here.</summary>
    Friend NotInheritable Class JetDate
        Private Const Stored As String = "yyyy-MM-dd HH:mm:ss"

        Friend Shared Function ToText(ByVal d As DateTime) As String
            Return d.ToString(Stored, CultureInfo.InvariantCulture)
        End Function

        Friend Shared Function IsText(ByVal s As String) As Boolean
            Return s.Length = Stored.Length AndAlso Regex.IsMatch(s, "^\d{4}-\d\d-\d\d \d\d:\d\d:\d\d$")
        End Function

        Friend Shared Function FromText(ByVal s As String) As DateTime
            Return DateTime.ParseExact(s, Stored, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Month first, as Jet reads a date; failing that, as the current culture writes it.</summary>
        Friend Shared Function TryParse(ByVal s As String, ByRef d As DateTime) As Boolean
            Return DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.AllowWhiteSpaces, d) OrElse
                   DateTime.TryParse(s, CultureInfo.CurrentCulture, DateTimeStyles.AllowWhiteSpaces, d)
        End Function

        ''' <summary>A date argument of a Jet function, as a DateTime, or Nothing for NULL or no date.</summary>
        Friend Shared Function Arg(ByVal v As Object) As DateTime?
            Dim d As DateTime
            If v Is Nothing OrElse IsDBNull(v) OrElse Not TryParse(Convert.ToString(v, CultureInfo.InvariantCulture), d) Then Return Nothing
            Return d
        End Function
    End Class

    ' The Jet functions the program's SQL calls.

    <SqliteFunction(Name:="cvdate", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCVDate
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d As DateTime? = JetDate.Arg(args(0))
            If d.HasValue Then Return JetDate.ToText(d.Value)
            Return DBNull.Value
        End Function
    End Class

    <SqliteFunction(Name:="cstr", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetCStr
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If IsDBNull(args(0)) Then Return DBNull.Value
            Return Convert.ToString(args(0), CultureInfo.CurrentCulture)
        End Function
    End Class

    <SqliteFunction(Name:="month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetMonth
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d As DateTime? = JetDate.Arg(args(0))
            If d.HasValue Then Return d.Value.Month
            Return DBNull.Value
        End Function
    End Class

    <SqliteFunction(Name:="day", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetDay
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d As DateTime? = JetDate.Arg(args(0))
            If d.HasValue Then Return d.Value.Day
            Return DBNull.Value
        End Function
    End Class

    <SqliteFunction(Name:="year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class JetYear
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim d As DateTime? = JetDate.Arg(args(0))
            If d.HasValue Then Return d.Value.Year
            Return DBNull.Value
        End Function
    End Class

End Namespace
