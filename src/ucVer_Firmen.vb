' Shows the company records of T_REIN_FIRMA in a grid, lets the user edit or mark rows deleted in
' memory, and writes those pending changes back when Save is clicked. New companies are instead
' inserted straight into the database, after which the list is reloaded. FillFirmList binds the
' table and hooks its row events, so any edit goes through dtFirmaChanged to switch the Save,
' Cancel and Add buttons. With a GroupLevel above 100, a user may only edit rows, delete rows or
' write documents whose ChangeUID equals their own ID. The conditions sub-control replaces the
' main panel until it raises Closing, and DataChanged reports unsaved work in both.
Imports ISH.XMLStructure

Public Class ucVer_Firmen
    Implements IDataChanged

    ''' <summary>
    ''' Shared data source; each handler opens the connection for its own work and closes it again,
    ''' on both the success path and the error path.
    ''' </summary>
    Private m_datasource As ISHDataSource
    ''' <summary>
    ''' Grid-bound table whose RowState values decide what cmdSave_Click writes; it is disposed and
    ''' replaced on every reload.
    ''' </summary>
    Private m_dtFirmen As DataTable
    ''' <summary>
    ''' Policy whose GroupLevel decides the ownership rule: 100 or less may change any row, anything
    ''' higher only rows carrying the user's own ChangeUID.
    ''' </summary>
    Private m_secpol As LROOESecurityPolicy
    Private m_PlugInManager As ISH.PlugInLib.PlugInManager
    ''' <summary>
    ''' Tracks pending edits; cmdClose_Click reads it, including right after a save, to tell whether
    ''' the save went through.
    ''' </summary>
    Private m_dtFirmaChanged As Boolean = False
    ''' <summary>
    ''' Set only while the conditions view is shown, and cleared again when that view closes.
    ''' </summary>
    Private m_ucVer_Cond As ucVer_Cond

    ''' <summary>
    ''' Raised when this panel may be removed; when changes are pending it is raised only after the
    ''' user decides what to do with them.
    ''' </summary>
    Public Event Closing(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New(ByVal dslrooe As ISHDataSource, ByVal PlugMag As ISH.PlugInLib.PlugInManager)
        InitializeComponent()
        m_datasource = dslrooe
        m_secpol = LROOESecurityProvider.GetInheritedSecPolicy("Reinigungsmanagement")
        m_PlugInManager = PlugMag
        CType(hlp, ISH.BLL.ISHHelpProvider).InitializeHelpNamespaceFromType(GetType(ZuweiRein))

    End Sub

    Private Sub ucVer_Firmen_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Only designer columns are shown, so names such as colFID and colChangeUID must match the
        ' query's columns.
        dgFirmen.AutoGenerateColumns = False

        FillFirmList()

    End Sub
    ''' <summary>
    ''' Keeps the flag and buttons in step: pending changes enable Save and Cancel and disable Add,
    ''' because adding reloads the table through FillFirmList, which would drop unsaved edits.
    ''' </summary>
    Private WriteOnly Property dtFirmaChanged() As Boolean
        Set(ByVal value As Boolean)
            m_dtFirmaChanged = value
            cmdSave.Enabled = value
            cmdCancel.Enabled = value
            cmdAddFirma.Enabled = Not (value)
        End Set
    End Property

    Private Sub FillFirmList()
        Try
            m_datasource.OpenConnection()
            ' The old table is disposed before the query runs, so a failed query leaves m_dtFirmen
            ' as Nothing.
            If Not m_dtFirmen Is Nothing Then
                m_dtFirmen.Dispose()
                m_dtFirmen = Nothing
            End If
            ' LEFT JOIN keeps companies whose ChangeUID matches no user, with UNAME then null;
            ' ixUser.ID is converted to varchar so it can be compared with ChangeUID.
            m_dtFirmen = m_datasource.RunQuery("SELECT RF.ID, RF.Name,RF.Beschreibung, RF.Extern, RF.CreateDate, RF.ChangeDate, RF.ChangeUID, ixUser.Name AS UNAME " & _
                                               "FROM T_REIN_FIRMA AS RF LEFT JOIN ixUser on RF.ChangeUID=Convert(varchar,ixUser.ID)")
            dgFirmen.DataSource = m_dtFirmen
            AddHandler m_dtFirmen.RowChanging, AddressOf dtFirmaRowChanging
            AddHandler m_dtFirmen.RowDeleting, AddressOf dtFirmaRowDeleting
            ' Resetting after binding starts the new table with no pending changes; from here on
            ' any row change or delete sets the flag.
            dtFirmaChanged = False
            m_datasource.CloseConnection()
        Catch ex As Exception
            ' On failure the grid shows the table that is left, none when the query failed.
            m_datasource.CloseConnection()
            dgFirmen.DataSource = m_dtFirmen
            MsgBox("Fehler beim Laden der Firmen!" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Fehler...")
        End Try
    End Sub

    Private Sub dtFirmaRowChanging(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        dtFirmaChanged = True
    End Sub
    Private Sub dtFirmaRowDeleting(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        dtFirmaChanged = True
    End Sub

    Private Sub dgFirmen_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgFirmen.CellContentClick
        ' Header cells report index -1 and are ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim strColName As String = dgFirmen.Columns(e.ColumnIndex).Name
            Select Case strColName
                Case colFdelete.Name
                    Try
                        ' Deleting through this view only marks the row Deleted; the rows are
                        ' removed from the database in cmdSave_Click.
                        Dim dvrow As DataRowView = dgFirmen.Rows(e.RowIndex).DataBoundItem

                        ' Example: at GroupLevel 150, a row whose ChangeUID is "7" may be deleted
                        ' by user 7 but not by user 8; at GroupLevel 100 any row may be deleted.
                        If m_secpol.GroupLevel > 100 AndAlso Not RowUIDEqualsUID(e.RowIndex) Then
                            MsgBox("Keine Berechtigung zum Löschen dieser Firma!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Berechtigung...")
                        Else
                            If MsgBox("Wollen Sie diese Firma wirklich löschen?" & vbCrLf & _
                                      "Es werden alle damit verbunden Einträge wie Konditionen " & _
                                      "und Zuweisung die auf dieser Firma aufbauen ebenfalls gelöscht!", _
                                      MsgBoxStyle.YesNo + MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Löschen...") = MsgBoxResult.Yes Then
                                ' Triggers RowDeleting, which enables Save; the dependent
                                ' condition, category and addition rows are deleted together with
                                ' the company on save.
                                dvrow.Row.Delete()
                            End If
                        End If

                    Catch ex As Exception
                        MsgBox("Fehler beim Löschen der Firma!" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Fehler...")
                    End Try

                    '********************* DOKUMENTE *******************
                Case colDoc.Name
                    ' An empty ID means no valid plan is open, so documents cannot be keyed.
                    Dim _LiegId = ZuweiRein.GetCurrentLiegId
                    If _LiegId <> [String].Empty Then
                        ' This project-dependent policy, not m_secpol, decides document rights.
                        Dim _secpol As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend("Reinigungsmanagement", _LiegId)
                        If _secpol.AllowRead OrElse _secpol.AllowWrite Then
                            ' Document key combines both IDs, e.g. LiegId "12" and company 5 give
                            ' "12--5".
                            Dim _ID As String = _LiegId & "--" & dgFirmen.Rows(e.RowIndex).Cells(colFID.Name).Value
                            ' Write flag: project write permission on an owned row, or the project
                            ' GroupLevel at 100 or less; And/Or evaluate both sides, so
                            ' RowUIDEqualsUID always runs.
                            Dim DocMag As New ISH.BLL.LROOE.FDoc(m_datasource, m_PlugInManager, ZuweiRein.ReinDocCat, 102, _ID, (_secpol.AllowWrite And RowUIDEqualsUID(e.RowIndex)) Or _secpol.GroupLevel <= 100)
                            ZuweiRein.SetDocServerProperties(DocMag)
                            DocMag.ShowAZColumn = False
                            DocMag.Text = "Dokumente - Reinigungsfirmen"
                            DocMag.ShowDialog(Me)
                            DocMag.Dispose()
                        Else
                            MsgBox("Sie haben keine Rechte zum Verwalten der Dokumente!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Dokumente...")
                        End If
                    Else
                        MsgBox("Bitte wechseln Sie auf einen gültigen Plan einer Liegenschaft!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Dokumente...")
                    End If
            End Select
        End If
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            m_datasource.OpenConnection()
            Dim strFirma_update As String = "UPDATE T_REIN_FIRMA Set Name=@name, Beschreibung=@besch, extern=@extern, changedate=@changedt, changeuid=@uid WHERE ID=@id"
            Dim strFirma_delete As String = "DELETE FROM T_REIN_FIRMA WHERE ID=@id"

            Dim strFirma_cond_delete As String = "DELETE FROM T_REIN_FIRMA_COND WHERE FIRMA_ID=@id"
            Dim strFirma_cond_kat_delete As String = "DELETE FROM T_REIN_FIRMA_COND_KAT WHERE FIRMA_ID=@id"
            Dim strFirma_rein_zus_delete As String = "DELETE FROM T_REINBER_ZUSATZ WHERE FIRMA_ID=@id"

            ' One command is reused for every row; parameters are cleared per row so values from
            ' one row never carry over to the next.
            Dim cmd = m_datasource.Connection.CreateCommand
            cmd.Parameters.Clear()
            For Each dr As DataRow In m_dtFirmen.Rows
                cmd.Parameters.Clear()
                Select Case dr.RowState
                    Case DataRowState.Deleted 'Löschen
                        ' A Deleted row only exposes its Original version, so reading the current
                        ' id would throw.
                        cmd.Parameters.Add(m_datasource.GetNewParameter("@id", dr("id", DataRowVersion.Original)))
                        cmd.CommandText = strFirma_delete
                        cmd.ExecuteNonQuery()

                        'Konditionen löschen aufräumen
                        cmd.CommandText = strFirma_cond_delete
                        ' Statements run one at a time, so an exception stops the loop with the
                        ' earlier ones already executed while the table keeps its pending state.
                        cmd.ExecuteNonQuery()
                        'Konditionskategorien aufräumen
                        cmd.CommandText = strFirma_cond_kat_delete
                        cmd.ExecuteNonQuery()

                        cmd.CommandText = strFirma_rein_zus_delete
                        cmd.ExecuteNonQuery()
                    Case DataRowState.Modified 'Bearbeitet
                        cmd.Parameters.Add(m_datasource.GetNewParameter("name", dr("name")))
                        cmd.Parameters.Add(m_datasource.GetNewParameter("besch", dr("beschreibung")))
                        cmd.Parameters.Add(m_datasource.GetNewParameter("extern", dr("Extern")))
                        ' The change date is the current time formatted with DBDateFormat, while
                        ' changeuid is written back from the row as it stands.
                        cmd.Parameters.Add(m_datasource.GetNewParameter("changedt", Format(Now, My.Resources.DBDateFormat)))
                        cmd.Parameters.Add(m_datasource.GetNewParameter("uid", dr("changeuid")))
                        cmd.Parameters.Add(m_datasource.GetNewParameter("id", dr("id")))
                        cmd.CommandText = strFirma_update
                        cmd.ExecuteNonQuery()

                End Select
            Next
            cmd.Dispose()
            ' Reached only if every statement succeeded; it drops Deleted rows and marks Modified
            ' rows Unchanged, so a later save does not repeat them.
            m_dtFirmen.AcceptChanges()
            dtFirmaChanged = False
            m_datasource.CloseConnection()
        Catch ex As Exception
            m_datasource.CloseConnection()
            MsgBox("Fehler beim Speichern der Änderungen!" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Fehler...")
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Restores original values and undeletes rows; rebinding the grid makes it show the
        ' restored table, and the flag is reset last.
        m_dtFirmen.RejectChanges()
        dgFirmen.Refresh()
        dgFirmen.DataSource = Nothing
        dgFirmen.DataSource = m_dtFirmen
        dtFirmaChanged = False
    End Sub

    Private Sub cmdAddFirma_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddFirma.Click
        Try
            m_datasource.OpenConnection()
            Dim cmd As Data.Common.DbCommand = m_datasource.Connection.CreateCommand
            cmd.CommandText = "INSERT INTO T_REIN_FIRMA (Name,Beschreibung,Extern,CreateDate,ChangeDate,ChangeUID) VALUES (@name,@beschr,@extern,@createdate,@changedate,@changeuid)"
            cmd.Parameters.Add(m_datasource.GetNewParameter("name", txtName.Text))
            ' Line breaks are stored as semicolons, e.g. "a" CRLF "b" becomes "a;b".
            cmd.Parameters.Add(m_datasource.GetNewParameter("beschr", txtBeschreibung.Text.Replace(vbCrLf, ";")))
            cmd.Parameters.Add(m_datasource.GetNewParameter("extern", chkIntExtFirma.Checked))
            cmd.Parameters.Add(m_datasource.GetNewParameter("createdate", Format(Now, My.Resources.DBDateFormat)))
            cmd.Parameters.Add(m_datasource.GetNewParameter("changedate", Format(Now, My.Resources.DBDateFormat)))
            ' The creator is stored as ChangeUID, so at GroupLevel above 100 the new row can be
            ' edited only by them.
            cmd.Parameters.Add(m_datasource.GetNewParameter("changeuid", LROOESecurityProvider.CurrentUser.ID))
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            m_datasource.CloseConnection()
            MsgBox("Firma erfolgreich angelegt!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Firma anlegen...")
            ' Called after the connection is closed, because FillFirmList opens its own; the
            ' reload brings in the new row with its database ID.
            FillFirmList()
        Catch ex As Exception
            m_datasource.CloseConnection()
            MsgBox("Fehler beim Anlegen der Firma!" & vbCrLf & ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Fehler...")
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If m_dtFirmaChanged Then
            Dim res As MsgBoxResult = MsgBox("Achtung, die Daten einer oder mehrerer Firmen wurden verändert! Wollen Sie jetzt schliessen ohne diese Änderungen zu speichern?", MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel, "Anderungen speichern...")
            ' Yes closes without saving, No saves and closes once the save succeeded, and Cancel
            ' keeps the panel open.
            Select Case res
                Case MsgBoxResult.Cancel
                Case MsgBoxResult.No
                    cmdSave_Click(Me, New EventArgs)
                    ' If the save failed, the flag is still set, so the panel stays open and the
                    ' error has been shown.
                    If Not m_dtFirmaChanged Then RaiseEvent Closing(Me, New EventArgs)
                Case MsgBoxResult.Yes
                    RaiseEvent Closing(Me, New EventArgs)
            End Select
        Else
            RaiseEvent Closing(Me, New EventArgs)
        End If
    End Sub

    Private Sub cmdCond_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCond.Click
        ' Uses the row of the first selected cell; SelectionChanged disables this button when no
        ' cell is selected, so index 0 exists here.
        m_ucVer_Cond = New ucVer_Cond(m_datasource, CType(dgFirmen.Rows(dgFirmen.SelectedCells(0).RowIndex).Cells(colFID.Name).Value, Integer), m_secpol)
        panMain.Visible = False
        ' The sub-control fills this control while panMain is hidden, and both are restored in
        ' ucCondVerClosing.
        Me.Controls.Add(m_ucVer_Cond)
        m_ucVer_Cond.Dock = DockStyle.Fill
        AddHandler m_ucVer_Cond.Closing, AddressOf ucCondVerClosing
    End Sub
    Private Sub ucCondVerClosing(ByVal sender As Object, ByVal e As EventArgs)
        ' Clearing the reference makes DataChanged stop asking the disposed control.
        m_ucVer_Cond.Dispose()
        m_ucVer_Cond = Nothing
        panMain.Visible = True
    End Sub

    Private Sub dgFirmen_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgFirmen.SelectionChanged
        ' A count of 0 gives False, any other count True.
        cmdCond.Enabled = CBool(dgFirmen.SelectedCells.Count)
    End Sub

    Private Sub dgFirmen_CellBeginEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgFirmen.CellBeginEdit
        If e.RowIndex >= 0 Then
            ' Compared as text with the user ID here, whereas RowUID parses the same cell as an
            ' integer.
            Dim RowChangeUID As String = dgFirmen.Rows(e.RowIndex).Cells(colChangeUID.Name).Value
            If m_secpol.GroupLevel > 100 Then
                ' Example: user 7 may edit a row whose cell holds "7"; an empty cell refuses
                ' everyone above GroupLevel 100.
                If LROOESecurityProvider.CurrentUser.ID.ToString <> RowChangeUID Then
                    MsgBox("Keine Berechtigung zum Ändern der Daten dieser Firma!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Berechtigung...")
                    e.Cancel = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns -1 for the header row or for a ChangeUID cell that does not parse as an integer.
    ''' </summary>
    Private Function RowUID(ByVal RowIndex As Integer) As Integer
        If RowIndex >= 0 Then
            Dim ID As Integer
            If Integer.TryParse(dgFirmen.Rows(RowIndex).Cells(colChangeUID.Name).Value, ID) Then
                Return ID
            Else
                Return -1
            End If
        Else
            Return -1
        End If
    End Function

    Private Function RowUIDEqualsUID(ByVal RowIndex As Integer) As Boolean
        ' A row whose ChangeUID cannot be parsed gives -1, so it counts as not owned by the
        ' current user.
        Return (RowUID(RowIndex) = LROOESecurityProvider.CurrentUser.ID)
    End Function

    ''' <summary>
    ''' True while this list has unsaved edits (Save enabled) or the open conditions view reports
    ''' its own.
    ''' </summary>
    Public ReadOnly Property DataChanged() As Boolean Implements IDataChanged.DataChanged
        Get
            Dim b As Boolean = False
            If Not m_ucVer_Cond Is Nothing Then b = m_ucVer_Cond.DataChanged
            Return cmdSave.Enabled Or b
        End Get
    End Property

    Private Sub dgFirmen_CellValueChanged(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgFirmen.CellValueChanged
        ' Marks the change as soon as a grid cell value is committed, before the row's own change
        ' event fires.
        dtFirmaChanged = True
    End Sub
End Class
