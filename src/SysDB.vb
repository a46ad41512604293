' Wraps access to the Jet database data.db in the executable's folder. The constructor opens one
' connection that GetDataTable, GetReader and GetParamReader share, so a returned reader stays
' tied to it until the caller closes the reader and then calls CloseConnection. Execute and
' ExecuteParams open their own connection for each call instead. Except in GetDataTable, a failing
' statement goes to ErrorForm with its SQL rather than being thrown, and the caller gets Nothing
' or -1.
Imports System.Data.OleDb
Imports System.IO

Public Class SysDB

    ''' <summary>
    ''' Shared connection for the reading methods, open from construction until CloseConnection.
    ''' </summary>
    Private cn As OleDbConnection

    Public Sub New()
        cn = New OleDbConnection
        cn.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.GetDirectoryName(Application.ExecutablePath) & "\data.db;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        cn.Open()
    End Sub

    Public Sub CloseConnection()
        ' ResetState refreshes State from the provider, so the check below sees whether the
        ' connection is still open before closing it.
        cn.ResetState()
        If cn.State <> ConnectionState.Closed Then
            cn.Close()
        End If
    End Sub

    Public Sub Compact()
    End Sub

    Public Sub Reopen()
        CloseConnection()
        cn.Open()
    End Sub

    ''' <summary>
    ''' The DataSet is thrown away and only its first table is returned; a query with no rows gives
    ''' an empty table, and errors reach the caller.
    ''' </summary>
    Public Function GetDataTable(ByVal sql As String) As DataTable
        Dim ds As New DataSet
        Dim da As OleDbDataAdapter
        da = New OleDbDataAdapter(sql, cn)
        da.Fill(ds, "Charts")
        Return ds.Tables(0)
    End Function

    Public Function GetReader(ByVal sql As String) As OleDbDataReader
        Return GetReader(sql, cn)

    End Function

    ''' <summary>
    ''' The returned reader stays open on conn until the caller closes it; after a failure it is
    ''' Nothing, so calling Read on it throws.
    ''' </summary>
    Public Function GetReader(ByVal sql As String, ByVal conn As OleDbConnection) As OleDbDataReader
        Try
            Dim olecmdS As New OleDbCommand(sql, conn)
            Dim rs As OleDbDataReader
            rs = olecmdS.ExecuteReader
            Return rs
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, sql)
            ef.ShowDialog()
            Return Nothing
        End Try
    End Function

    Public Sub Execute(ByVal sql As String)
        ' An empty statement is skipped and nothing is shown.
        If sql <> "" Then
            Try
                Dim olecmdI As OleDbCommand
                Using cnd As New OleDbConnection
                cnd.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Path.GetDirectoryName(Application.ExecutablePath) & "\data.db;Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
                cnd.Open()

                olecmdI = New OleDbCommand(sql, cnd)
                olecmdI.ExecuteNonQuery()
                cnd.Close()
                cnd.Dispose()
                End Using
            Catch ex As Exception
                Dim ef As New ErrorForm(ex, sql)
                ef.ShowDialog()
            End Try
        End If
    End Sub


    ''' <summary>
    ''' For new SQL: each ? in sql takes the next of values as a parameter. Errors are shown as
    ''' GetReader shows them, and Nothing is returned.
    ''' </summary>
    Public Function GetParamReader(ByVal sql As String, ByVal ParamArray values() As Object) As OleDbDataReader
        Try
            Return ParamCommand(sql, cn, values).ExecuteReader
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, sql)
            ef.ShowDialog()
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' For new SQL: as Execute, with each ? in sql taking the next of values as a parameter.
    ''' Returns the number of rows affected, or -1 when an error was shown.
    ''' </summary>
    Public Function ExecuteParams(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Try
            Using cnd As New OleDbConnection
            ' Copies the shared settings so this write runs on its own connection, which the Using
            ' block closes even when the command fails.
            cnd.ConnectionString = cn.ConnectionString
            cnd.Open()
            Dim n As Integer = ParamCommand(sql, cnd, values).ExecuteNonQuery()
            cnd.Close()
            cnd.Dispose()
            Return n
            End Using
        Catch ex As Exception
            Dim ef As New ErrorForm(ex, sql)
            ef.ShowDialog()
            Return -1
        End Try
    End Function

    ''' <summary>
    ''' OLE DB binds parameters by position and ignores their names, so values must follow the order
    ''' of the ? marks; with no values, no parameters are added.
    ''' </summary>
    Private Function ParamCommand(ByVal sql As String, ByVal conn As OleDbConnection, ByVal values() As Object) As OleDbCommand
        Dim cmd As New OleDbCommand(sql, conn)
        For Each v As Object In values
            cmd.Parameters.AddWithValue("?", v)
        Next
        Return cmd
    End Function

End Class
