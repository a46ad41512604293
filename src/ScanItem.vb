' Shows the scanned images recorded in the hdScans table for one user, reference id and scan type,
' and lets the user add, browse for, edit, view or remove them. The caller must set UserID,
' ReferenceID, ScanType and WorkingFolder before the form loads, because Load calls LoadScans,
' which uses them to build its query. Each list row keeps its ScannedImage in Tag, and the edit,
' view and remove handlers read it back from there. The add, browse and edit actions open a Scan
' dialog and reload the list only when that dialog returns OK. Image files are expected under
' WorkingFolder\images.
Imports System.IO

Public Class ScanItem

    Private Sub btnBrowseScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowseScan.Click
        Try
            Dim s As New Scan
            s.StartPosition = FormStartPosition.CenterParent
            s.UserID = m_UserID
            s.WorkingFolder = m_WorkingFolder
            s.Type = m_ScanType
            s.RefID = m_RefID
            ' This is the only difference from the add handler, which passes the same user,
            ' folder, type and reference values but leaves ForBrowse unset.
            s.ForBrowse = True
            If s.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                LoadScans()
            End If
        Catch ex As Exception
            Dim errForm As New ErrorForm(ex, "Add Image (Browse)")
            errForm.ShowDialog()
        End Try
    End Sub

    Private m_ScanType As String = ""
    Public Property ScanType() As String
        Get
            Return m_ScanType
        End Get
        Set(ByVal value As String)
            m_ScanType = value
        End Set
    End Property

    Private m_WorkingFolder As String = ""
    Public Property WorkingFolder() As String
        Get
            Return m_WorkingFolder
        End Get
        Set(ByVal value As String)
            m_WorkingFolder = value
        End Set
    End Property

    ''' <summary>
    ''' With the default of -1, LoadScans matches rows whose userid is -1, so an unset value usually
    ''' gives an empty list.
    ''' </summary>
    Private m_UserID As Integer = -1
    Public Property UserID() As Integer
        Get
            Return m_UserID
        End Get
        Set(ByVal value As Integer)
            m_UserID = value
        End Set
    End Property

    Private m_RefID As Integer = -1
    Public Property ReferenceID() As Integer
        Get
            Return m_RefID
        End Get
        Set(ByVal value As Integer)
            m_RefID = value
        End Set
    End Property

    Private Sub btnEditScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEditScan.Click
        Try
            If lvScans.SelectedIndices.Count > 0 Then
                Dim s As New Scan
                s.StartPosition = FormStartPosition.CenterParent
                s.UserID = m_UserID
                s.WorkingFolder = m_WorkingFolder
                s.Editing = True
                ' Only the first selected row is edited, even when several are selected; its
                ' ScannedImage comes from the row's Tag.
                s.si = lvScans.Items(lvScans.SelectedIndices.Item(0)).Tag
                If s.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    LoadScans()
                End If
            End If
        Catch ex As Exception
            Dim errForm As New ErrorForm(ex, "Edit Scan")
            errForm.ShowDialog()
        End Try
    End Sub

    Private Sub btnRemoveScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveScan.Click
        Try
            If lvScans.SelectedIndices.Count > 0 Then
                Dim msg As String
                If lvScans.SelectedIndices.Count = 1 Then
                    msg = "Are you sure you want to remove this item?"
                Else
                    msg = "Are you sure you want to remove these items?"
                End If
                ' Button2 makes No the default, so pressing Enter does not delete anything.
                Dim result As DialogResult = MessageBox.Show(msg, "GalsaLia!™", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
                If result = Windows.Forms.DialogResult.Yes Then
                    Dim dbc As New SysDB
                    Try
                    ' For each selected row, the database record is deleted first, then the image
                    ' file, then the list row; the delete is also limited to the current user.
                    For Each myScan As ListViewItem In lvScans.SelectedItems
                        Dim si As ScannedImage = myScan.Tag
                        Dim delstr As String = "delete from hdScans where id = " & si.ID.ToString & " and userid = " & CStr(m_UserID)
                        dbc.Execute(delstr)
                        File.Delete(WorkingFolder & "\images\" & si.FileName)
                        lvScans.Items.Remove(myScan)
                    Next
                    Finally
                    ' The connection is closed even when a delete throws, and rows already handled
                    ' before the failure stay deleted.
                    dbc.CloseConnection()
                    End Try
                    ' The list is reloaded so the buttons are disabled again if nothing is left.
                    LoadScans()
                End If
            End If
        Catch ex As Exception
            Dim errForm As New ErrorForm(ex, "Remove Scan")
            errForm.ShowDialog()
        End Try
    End Sub

    Private Sub btnViewScan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewScan.Click
        If lvScans.SelectedIndices.Count > 0 Then
            Dim si As ScannedImage = lvScans.Items(lvScans.SelectedIndices.Item(0)).Tag
            ' Process.Start opens the file with whatever program the shell associates with its
            ' extension.
            Process.Start(WorkingFolder & "\images\" & si.FileName)
        End If
    End Sub
   
    Private Sub LoadScans()
        Dim dbc As New SysDB
        lvScans.Columns.Item(0).Width = 230
        lvScans.Columns.Item(1).Width = 65
        lvScans.Items.Clear()
        Dim reader As OleDb.OleDbDataReader = Nothing
        Try
        ' Scan types are quoted with apostrophes doubled, so a type such as O'Neil becomes
        ' 'O''Neil'. The ids are integers, so they need no quoting. The newest rows come first.
        Dim sqlstr As String = "select id, descr, filename, datestamp from hdScans where userid = " & CStr(m_UserID) & " and refid = " & CStr(m_RefID) & " and type = '" & Replace(m_ScanType, "'", "''") & "' order by datestamp desc"
        reader = dbc.GetReader(sqlstr)
        While reader.Read
            ' The datestamp is converted with _ci, which is set in Load, so this must not run
            ' before the form has loaded.
            Dim si As New ScannedImage(System.Convert.ToInt32(reader("id")), m_RefID, reader("descr").ToString, CStr(reader("filename")), System.Convert.ToDateTime(reader("datestamp"), _ci), m_ScanType)
            Dim lvi As New ListViewItem
            lvi.SubItems(0).Text = si.Description.ToString
            ' The second column shows the date as text from CStr, using the current culture's
            ' format.
            lvi.SubItems.Add(CStr(si.CurrentDate))
            lvi.Tag = si
            lvScans.Items.Add(lvi)
        End While
        ' Edit, remove and view need a selected row, so they are enabled only when the list has at
        ' least one row.
        If lvScans.Items.Count > 0 Then
            btnEditScan.Enabled = True
            btnRemoveScan.Enabled = True
            btnViewScan.Enabled = True
        Else
            btnEditScan.Enabled = False
            btnRemoveScan.Enabled = False
            btnViewScan.Enabled = False
        End If
        Finally
            ' The reader is still Nothing if GetReader threw, so it is checked before closing.
            If reader IsNot Nothing Then reader.Close()
            dbc.CloseConnection()
        End Try

    End Sub

    ''' <summary>
    ''' Holds the culture captured at load, which LoadScans uses to convert dates.
    ''' </summary>
    Dim _ci As Globalization.CultureInfo
    Private Sub ScanItem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _ci = Globalization.CultureInfo.CurrentCulture
        LoadScans()
    End Sub

    Private Sub btnAddScan_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddScan.Click
        Try
            Dim s As New Scan
            s.StartPosition = FormStartPosition.CenterParent
            s.UserID = m_UserID
            s.WorkingFolder = m_WorkingFolder
            s.Type = m_ScanType
            s.RefID = m_RefID
            If s.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                LoadScans()
            End If
        Catch ex As Exception
            Dim errForm As New ErrorForm(ex, "Add Scan")
            errForm.ShowDialog()
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
    End Sub

End Class
