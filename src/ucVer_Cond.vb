' Lets the user edit one firm's conditions in one grid and the per-category prices of the selected
' condition in a second grid, both bound to DataTables loaded through m_datasource. Loading fills
' the condition list. Selecting a condition sets m_CondId and loads its category rows, creating
' them first when none exist. Row events on either table set a changed flag that toggles the save,
' cancel and add controls. Saving walks each row's RowState, sends deletes or updates, then calls
' AcceptChanges. Rows are editable when their ChangeUID is the current user or the group level is
' 100 or below.
Imports System.Data.SqlClient
Imports ISH
Imports ISH.XMLStructure
Imports ISH.BLL

Public Class ucVer_Cond
    Implements IDataChanged

    Private m_datasource As ISHDataSource
    Private m_FirmaId As Integer
    ''' <summary>
    ''' Condition whose categories are shown; set by dgCond_SelectionChanged and by
    ''' cmdAddCondition_Click, and read by FillCondKat and CreateCondKat.
    ''' </summary>
    Private m_CondId As Integer
    Private m_dtConds As DataTable
    Private m_dtCondsChanged As Boolean = False
    Private m_dtCondKat As DataTable
    Private m_dtCondKatChanged As Boolean = False
    Private m_SecPol As LROOESecurityPolicy

    ''' <summary>
    ''' Setting True blocks adding a condition while edits are pending and enables save and cancel;
    ''' DataChanged reads cmdSave.Enabled, so this setter decides what the host sees.
    ''' </summary>
    Private WriteOnly Property dtCondsChanged() As Boolean
        Set(ByVal value As Boolean)
            m_dtCondsChanged = value
            cmdAddCondition.Enabled = Not value
            cmdSave.Enabled = value
            cmdCancel.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' While category edits are pending, the price-mode option buttons are locked so the grid's
    ''' enabled state can't change under unsaved rows.
    ''' </summary>
    Private WriteOnly Property dtCondKatChanged() As Boolean
        Set(ByVal value As Boolean)
            m_dtCondKatChanged = value
            cmdKatCancel.Enabled = value
            cmdKatSave.Enabled = value
            optAllgPreis.Enabled = Not value
            optSpezPreis.Enabled = Not value
        End Set
    End Property

    ''' <summary>
    ''' Raised only by cmdClose_Click; the host decides what closing means.
    ''' </summary>
    Public Event Closing(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New(ByVal dslrooe As ISHDataSource, ByVal FirmaId As Integer, ByVal SecPol As LROOESecurityPolicy)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_datasource = dslrooe
        m_FirmaId = FirmaId
        m_SecPol = SecPol

        ' Help topics are resolved from the ZuweiRein type, not from this control's own type.
        CType(hlp, ISHHelpProvider).InitializeHelpNamespaceFromType(GetType(ZuweiRein))

    End Sub

    Private Sub ucVer_Cond_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the columns defined in the designer are shown, instead of one column per query
        ' field.
        dgCond.AutoGenerateColumns = False
        dgCondKat.AutoGenerateColumns = False

        FillCondList()

        ' Runs after FillCondList, so the column visibility it sets applies to an already bound
        ' grid.
        LoadBerechtigung()
    End Sub

    Private Sub LoadBerechtigung()
        Try
            ' The colKatNachziehen button column, which inserts straight into the database, is
            ' shown only to users with write permission.
            If m_SecPol.AllowWrite Then
                colKatNachziehen.Visible = True
            Else
                colKatNachziehen.Visible = False
            End If
        Catch ex As Exception
            LogHandler.ShowError(GetType(ucVer_Cond), "Fehler beim Setzten der Berechtigung " & vbCrLf & ex.Message, ex)
        End Try
    End Sub

    Private Sub FillCondList()
        Try
            m_datasource.OpenConnection()
            ' The LEFT JOIN on ChangeUID, compared as text against the user ID, adds the editor's
            ' name as UNAME and keeps conditions whose ChangeUID matches no user.
            m_dtConds = m_datasource.RunQuery("SELECT RF.ID,RF.FIRMA_ID,RF.Name,RF.Beschreibung," & _
                                              "RF.CreateDate,RF.ChangeDate,RF.ChangeUID,ixUser.Name AS UNAME " & _
                                              "FROM T_REIN_FIRMA_COND AS RF LEFT JOIN ixUser ON RF.ChangeUID=Convert(varchar,ixUser.ID) " & _
                                              "WHERE FIRMA_ID=" & m_FirmaId)
            dgCond.DataSource = m_dtConds
            ' Resets the buttons to the idle state; the row handlers are attached only afterwards,
            ' so loading itself never counts as a change.
            dtCondsChanged = False

            m_datasource.CloseConnection()
            ' Each reload creates a new table, so the handlers are attached to that new instance.
            AddHandler m_dtConds.RowChanging, New DataRowChangeEventHandler(AddressOf dtCondRowChanging)
            AddHandler m_dtConds.RowDeleting, New DataRowChangeEventHandler(AddressOf dtCondRowDeleting)

            ' With no conditions, no selection event will fill the category grid, so the panel is
            ' disabled and the grid cleared here.
            If m_dtConds Is Nothing OrElse m_dtConds.Rows.Count = 0 Then
                splMain.Panel2.Enabled = False
                dgCondKat.DataSource = Nothing
            End If
        Catch ex As Exception
            m_datasource.CloseConnection()
            MsgBox("Fehler beim Laden der Konditionen!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try
    End Sub

    Private Sub dtCondRowChanging(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        dtCondsChanged = True
    End Sub

    Private Sub dtCondRowDeleting(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        dtCondsChanged = True
    End Sub

    ''' <summary>
    ''' The delete column only marks the row, and the delete is written on save; the
    ''' colKatNachziehen column writes to the database at once.
    ''' </summary>
    Private Sub dgCond_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCond.CellContentClick

        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim c As String = dgCond.Columns(e.ColumnIndex).Name

            If c = colDelete.Name Then
                Try
                    If MsgBox("Wollen Sie diese Kondition wirklich löschen?" & vbCrLf & "Es werden alle damit verbunden Einträge wie Preise und Zuweisung die auf dieser Kondition aufbauen ebenfalls gelöscht!" & vbCrLf & "Wird erst mit dem Betätigen der Schaltfläche ""Änderungen Speichern"" tatsächlich gelöscht", MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, "Löschen...") = MsgBoxResult.Yes Then
                        ' Delete only marks the row as Deleted and raises RowDeleting, which sets
                        ' the changed flag; cmdSave_Click removes it from the database.
                        DirectCast(dgCond.Rows(e.RowIndex).DataBoundItem, DataRowView).Row.Delete()
                    End If
                Catch ex As Exception
                    MsgBox("Fehler beim Löschen der Kondition!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Fehler...")
                End Try
            ElseIf c = colKatNachziehen.Name Then
                If MsgBox("Alle neu angelegten Kategorien, die bei der Firma/Kondition noch nicht angelegt sind, werden hinzugefügt!", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Dim drv As DataRowView = DirectCast(dgCond.Rows(e.RowIndex).DataBoundItem, DataRowView)
                    ' Finds every category in T_REINKAT that has no row yet for the clicked row's
                    ' firm and condition.
                    Dim sQuery As String = "select * from T_REINKAT where REINKAT_ID not in " & _
                                            "(select kat_id from T_REIN_FIRMA_COND_kat where FIRMA_ID = " & drv("firma_id") & " and cond_id=" & drv("id") & ")"
                    Dim InsKatDt As DataTable = m_datasource.RunQuery(sQuery)
                    If InsKatDt.Rows.Count > 0 Then
                        For Each dr As DataRow In InsKatDt.Rows
                            ' One insert per missing category, each with price 0; for example,
                            ' three missing categories give three inserts and the message reports
                            ' 3. m_dtCondKat is not updated, so the category grid shows the new
                            ' rows only after FillCondKat runs again.
                            Dim MyConUpa As New InsertUpateManager(m_datasource, "T_REIN_FIRMA_COND_kat")
                            MyConUpa.AddDataParameter("firma_id", drv("firma_id"))
                            MyConUpa.AddDataParameter("cond_id", drv("id"))
                            MyConUpa.AddDataParameter("kat_id", dr("reinkat_id"))
                            MyConUpa.AddDataParameter("pm2", 0)
                            MyConUpa.AddDataParameter("changedate", Now)
                            MyConUpa.AddDataParameter("changeuid", LROOESecurityProvider.CurrentUser.ID)
                            MyConUpa.PerformInsert()
                        Next
                        MsgBox("Es wurden Kategorien (" & InsKatDt.Rows.Count & ") hinzugefügt", MsgBoxStyle.Information)

                    Else
                        MsgBox("Es sind, bei dieser Kondition, alle Kategorien vorhanden.", MsgBoxStyle.Information)
                    End If

                End If
            End If
        End If
    End Sub

    Private Sub dgCond_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgCond.CellBeginEdit
        ' Editing is cancelled unless the current user is the row's ChangeUID or the group level
        ' is 100 or below.
        e.Cancel = Not (CondUIDEqualsUID(e.RowIndex) Or m_SecPol.GroupLevel <= 100)
    End Sub

    ''' <summary>
    ''' Rows are handled in table order, each by its RowState. Unchanged rows are skipped.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            m_datasource.OpenConnection()

            Dim sUpdQuery As String = "UPDATE T_REIN_FIRMA_COND Set Name=@name, Beschreibung=@besch, changedate=@changedt, changeuid=@uid WHERE FIRMA_ID=@fid AND ID=@cid"
            Dim sDelQuery As String = "DELETE FROM T_REIN_FIRMA_COND WHERE FIRMA_ID=@fid AND ID=@id"
            Dim sDelCondKat As String = "DELETE FROM T_REIN_FIRMA_COND_KAT WHERE FIRMA_ID=@fid AND COND_ID=@id"
            Dim sDelCondZus As String = "DELETE FROM T_REINBER_ZUSATZ WHERE FIRMA_ID=@fid AND COND_ID=@id"

            Dim cmd As IDbCommand = m_datasource.Connection.CreateCommand

            ' Each deleted row runs three DELETE statements, with the firm and the condition's ID
            ' written into the command text; its price and area rows are matched by COND_ID.
            For Each dr As DataRow In m_dtConds.Rows
                Select Case dr.RowState
                    Case DataRowState.Deleted
                        cmd.Parameters.Clear()

                        ' A deleted row's current values can't be read, so its ID comes from the
                        ' Original version.
                        cmd.CommandText = sDelQuery.Replace("@fid", m_FirmaId).Replace("@id", dr.Item("id", DataRowVersion.Original))
                        cmd.ExecuteNonQuery()

                        cmd.CommandText = sDelCondKat.Replace("@fid", m_FirmaId).Replace("@id", dr.Item("id", DataRowVersion.Original))
                        cmd.ExecuteNonQuery()

                        cmd.CommandText = sDelCondZus.Replace("@fid", m_FirmaId).Replace("@id", dr.Item("id", DataRowVersion.Original))
                        cmd.ExecuteNonQuery()
                    Case DataRowState.Modified
                        cmd.Parameters.Clear()
                        cmd.Parameters.Add(m_datasource.GetNewParameter("name", dr.Item("name").ToString))
                        cmd.Parameters.Add(m_datasource.GetNewParameter("besch", dr.Item("beschreibung").ToString))
                        cmd.Parameters.Add(m_datasource.GetNewParameter("changedt", Format(Now, My.Resources.DBDateFormat)))
                        ' The stored ChangeUID is the row's own value, not the current user, while
                        ' the change date is set to now as text in DBDateFormat.
                        cmd.Parameters.Add(m_datasource.GetNewParameter("uid", dr.Item("changeuid").ToString))
                        cmd.Parameters.Add(m_datasource.GetNewParameter("fid", m_FirmaId))
                        cmd.Parameters.Add(m_datasource.GetNewParameter("cid", dr.Item("id").ToString))

                        cmd.CommandText = sUpdQuery
                        cmd.ExecuteNonQuery()
                End Select
            Next
            cmd.Dispose()

            ' Runs only after every statement succeeded. Deleted rows leave the table and modified
            ' rows become Unchanged, so a second save repeats nothing. On an exception the row
            ' states stay as they were, but statements already executed remain in the database.
            m_dtConds.AcceptChanges()
            dtCondsChanged = False

            m_datasource.CloseConnection()
        Catch ex As Exception
            m_datasource.CloseConnection()
            MsgBox("Fehler beim Speichern der Änderungen!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Restores deleted and modified rows; rebinding the grid makes it redraw from the restored
        ' table.
        m_dtConds.RejectChanges()
        dgCond.Refresh()
        dgCond.DataSource = Nothing
        dgCond.DataSource = m_dtConds
        dtCondsChanged = False
    End Sub

    ''' <summary>
    ''' Inserts a condition named from txtCondName with an empty description and the current user as
    ''' ChangeUID, then creates its category rows.
    ''' </summary>
    Private Sub cmdAddCondition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddCondition.Click
        Try
            m_datasource.OpenConnection()
            Dim cmd As IDbCommand = m_datasource.Connection.CreateCommand
            cmd.CommandText = "INSERT INTO T_REIN_FIRMA_COND (Firma_ID,Name,Beschreibung,CreateDate,ChangeDate,ChangeUID) " & _
                              "VALUES (@fid,@name,@beschr,@createdt,@changedt,@changeuid)"

            cmd.Parameters.Add(m_datasource.GetNewParameter("fid", m_FirmaId))
            cmd.Parameters.Add(m_datasource.GetNewParameter("name", txtCondName.Text))
            cmd.Parameters.Add(m_datasource.GetNewParameter("beschr", ""))
            cmd.Parameters.Add(m_datasource.GetNewParameter("createdt", Format(Now, My.Resources.DBDateFormat)))
            cmd.Parameters.Add(m_datasource.GetNewParameter("changedt", Format(Now, My.Resources.DBDateFormat)))
            cmd.Parameters.Add(m_datasource.GetNewParameter("changeuid", LROOESecurityProvider.CurrentUser.ID))

            cmd.ExecuteNonQuery()

            cmd.Dispose()
            cmd = Nothing

            cmd = m_datasource.Connection.CreateCommand
            ' The highest ID in the whole table is taken as the new condition's ID and becomes
            ' m_CondId for CreateCondKat.
            cmd.CommandText = "SELECT Max(ID) FROM T_REIN_FIRMA_COND"
            m_CondId = CInt(cmd.ExecuteScalar)

            ' Creates a category row for every category, priced from txtPM2; CreateCondKat also
            ' disposes cmd and closes the connection.
            CreateCondKat(cmd)

            m_datasource.CloseConnection()
            MsgBox("Kondition erfolgreich angelegt!", MsgBoxStyle.Information, "Anlegen...")
            ' Reloads the list so the new condition appears, which also resets the changed flag.
            FillCondList()
        Catch ex As Exception
            m_datasource.CloseConnection()
            MsgBox("Fehler beim Anlegen der Kondition" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try
    End Sub

    Private Sub dgCond_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgCond.SelectionChanged
        If dgCond.SelectedCells.Count > 0 Then
            ' The condition comes from the row of the first selected cell, so a multi-cell
            ' selection still picks a single condition.
            m_CondId = CInt(dgCond.Rows(dgCond.SelectedCells.Item(0).RowIndex).Cells(colID.Name).Value)

            FillCondKat()

            splMain.Panel2.Enabled = True
            ' Not binds tighter than And, so the grid is read-only only when the user is not the
            ' row's author and the group level is above 100. For example, at level 150 the author
            ' can edit and anyone else can't; at level 100 everyone can edit.
            dgCondKat.ReadOnly = Not (CondUIDEqualsUID(dgCond.SelectedCells.Item(0).RowIndex)) And m_SecPol.GroupLevel > 100

            ' Given the rule above, this is enabled exactly when the category grid is editable.
            cmdZuw.Enabled = Not dgCondKat.ReadOnly Or m_SecPol.GroupLevel <= 100
        Else
            splMain.Panel2.Enabled = False
            dgCondKat.DataSource = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Returns the row's ChangeUID as an integer, or -1 for a negative row index or a value that
    ''' isn't numeric, such as an empty cell.
    ''' </summary>
    Private Function CondUID(ByVal RowIndex As Integer) As Integer
        If RowIndex >= 0 Then
            Dim iUID As Integer
            If Integer.TryParse(CStr(dgCond.Rows(RowIndex).Cells(colChangeUID.Name).Value), iUID) Then
                CondUID = iUID
            Else
                CondUID = -1
            End If
        Else
            CondUID = -1
        End If
    End Function

    Private Function CondUIDEqualsUID(ByVal RowIndex As Integer) As Boolean
        CondUIDEqualsUID = CondUID(RowIndex) = LROOESecurityProvider.CurrentUser.ID
    End Function

    ''' <summary>
    ''' The first time a condition has no category rows, CreateCondKat inserts one per category and
    ''' the query runs again, so the grid is never left empty while categories exist.
    ''' </summary>
    Private Sub FillCondKat()
        Try
            m_datasource.OpenConnection()

            Dim cmd As IDbCommand = m_datasource.Connection.CreateCommand

            Dim sQuery As String = "SELECT T_REIN_FIRMA_COND_KAT.*, T_REINKAT.REINKAT_BEZ, ixUser.Name as UNAME FROM T_REIN_FIRMA_COND_KAT LEFT JOIN T_REINKAT ON T_REINKAT.REINKAT_ID=T_REIN_FIRMA_COND_KAT.KAT_ID LEFT JOIN ixUser ON T_REIN_FIRMA_COND_KAT.ChangeUID = Convert(varchar,ixUser.ID)  WHERE FIRMA_ID=" & m_FirmaId & " AND COND_ID=" & m_CondId
            m_dtCondKat = m_datasource.RunQuery(sQuery)


            If m_dtCondKat Is Nothing OrElse m_dtCondKat.Rows.Count = 0 Then
                ' cmd is used by CreateCondKat only for its connection and is disposed there.
                CreateCondKat(cmd)
                m_dtCondKat = m_datasource.RunQuery(sQuery)
            End If

            dgCondKat.DataSource = m_dtCondKat
            dtCondKatChanged = False

            m_datasource.CloseConnection()
            ' Attached after binding, so loading doesn't mark the table as changed.
            AddHandler m_dtCondKat.RowChanging, New DataRowChangeEventHandler(AddressOf dtCondKatRowChanging)
            AddHandler m_dtCondKat.RowDeleting, New DataRowChangeEventHandler(AddressOf dtCondKatRowDeleting)
        Catch ex As Exception
            m_datasource.CloseConnection()
            MsgBox("Fehler beim Laden der Konditionen!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try
    End Sub

    ''' <summary>
    ''' Writes one T_REIN_FIRMA_COND_KAT row per category for m_FirmaId and m_CondId, all with
    ''' the price in txtPM2. A failure is passed on to the caller, which reports it.
    ''' </summary>
    Private Sub CreateCondKat(ByVal tCmd As IDbCommand)
        Dim dtKat As DataTable = Nothing
        Try
            m_datasource.OpenConnection()

            ' A new command is built on the caller's connection; tCmd itself is disposed below, so
            ' callers must not reuse it.
            Dim cmd As IDbCommand = tCmd.Connection.CreateCommand

            dtKat = m_datasource.RunQuery("SELECT REINKAT_ID FROM T_REINKAT")

            ' Firm, condition, date and user are written into the text once; only @katid is
            ' replaced per category, while the @pm2 parameter is shared, so five categories give
            ' five inserts with the same price.
            Dim sQuery As String = "INSERT INTO T_REIN_FIRMA_COND_KAT (FIRMA_ID,COND_ID,KAT_ID,PM2,ChangeDate,ChangeUID) VALUES (" & m_FirmaId & "," & m_CondId & ",@katid,@pm2,'" & Format(Now, My.Resources.DBDateFormat) & "','" & LROOESecurityProvider.CurrentUser.ID & "')"

            ' The price is passed as the raw text of txtPM2, so converting it is left to the
            ' database.
            cmd.Parameters.Add(m_datasource.GetNewParameter("pm2", txtPM2.Text))

            For Each dr As DataRow In dtKat.Rows
                cmd.CommandText = sQuery.Replace("@katid", dr("REINKAT_ID").ToString)

                cmd.ExecuteNonQuery()
            Next

            dtKat.Dispose()
            cmd.Dispose()
            tCmd.Dispose()

            m_datasource.CloseConnection()

        Catch ex As Exception
            If Not dtKat Is Nothing Then dtKat.Dispose()
            If Not m_datasource Is Nothing Then m_datasource.CloseConnection()
            ' Rethrows after cleanup so the calling handler shows its own error message.
            Throw
        End Try
    End Sub

    Private Sub dtCondKatRowChanging(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        dtCondKatChanged = True
    End Sub

    Private Sub dtCondKatRowDeleting(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        dtCondKatChanged = True
    End Sub

    Private Sub optAllgPreis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAllgPreis.CheckedChanged
        ' With the general price chosen, the per-category grid can't be edited.
        dgCondKat.Enabled = False
    End Sub

    Private Sub optSpezPreis_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optSpezPreis.CheckedChanged
        dgCondKat.Enabled = True
    End Sub

    ''' <summary>
    ''' Copies txtPM2 into every row's PM2. Each assignment raises RowChanging, which enables
    ''' category save and cancel, but nothing is written until cmdKatSave_Click.
    ''' </summary>
    Private Sub cmdZuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZuw.Click
        Try
            For Each dr As DataRow In m_dtCondKat.Rows
                dr("PM2") = txtPM2.Text
            Next
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' A first pass checks every row that isn't deleted, so one invalid price stops the save before
    ''' any update. For example, a PM2 of "abc" shows a message naming the category's REINKAT_BEZ
    ''' and writes nothing.
    ''' </summary>
    Private Sub cmdKatSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKatSave.Click
        Try
            For Each dr As DataRow In m_dtCondKat.Rows
                If Not dr.RowState = DataRowState.Deleted Then
                    Dim sPreis As String = dr("PM2").ToString
                    Dim d As Double = 0.0
                    If Not Double.TryParse(sPreis, d) Then
                        MsgBox("Bitte geben Sie einen gültigen Preis ein. (" & dr("REINKAT_BEZ").ToString & ")", MsgBoxStyle.Information, "Speichern...")
                        Exit Sub

                    End If
                End If
            Next

            ' Rows are matched by their own ID only, and only Modified rows are sent.
            Dim sUpdQuery As String = "UPDATE T_REIN_FIRMA_COND_KAT Set PM2=@pm2, changedate=@changedt, changeuid=@uid WHERE ID=@id"

            For Each dr As DataRow In m_dtCondKat.Rows
                Select Case dr.RowState
                    Case DataRowState.Modified
                        ' The first pass already checked this value with Double.TryParse in the
                        ' same culture, so this conversion can't fail here.
                        Dim tWert As Double = CDbl(dr("PM2").ToString)

                        Dim lst As New List(Of System.Data.Common.DbParameter)
                        lst.Add(m_datasource.GetNewParameter("@pm2", tWert))
                        lst.Add(m_datasource.GetNewParameter("@id", dr("id").ToString))
                        lst.Add(m_datasource.GetNewParameter("@changedt", Format(Now, My.Resources.DBDateFormat)))
                        ' As with conditions, the stored ChangeUID is the row's loaded value.
                        lst.Add(m_datasource.GetNewParameter("@uid", dr("changeuid").ToString))

                        m_datasource.ExcecuteNonQuery(sUpdQuery, lst.ToArray)
                End Select
            Next

            ' Clears the row states so a repeated save sends nothing twice.
            m_dtCondKat.AcceptChanges()
            dtCondKatChanged = False

            m_datasource.CloseConnection()
        Catch ex As Exception
            m_datasource.CloseConnection()
            MsgBox("Fehler beim Speichern der Änderungen!" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try
    End Sub

    Private Sub cmdKatCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKatCancel.Click
        ' Restores the loaded prices, including those set by cmdZuw_Click, then rebinds so the
        ' grid shows them.
        m_dtCondKat.RejectChanges()
        dgCondKat.Refresh()
        dgCondKat.DataSource = Nothing
        dgCondKat.DataSource = m_dtCondKat
        dtCondKatChanged = False
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        RaiseEvent Closing(Me, New System.EventArgs)
    End Sub

    Public ReadOnly Property DataChanged() As Boolean Implements IDataChanged.DataChanged
        Get
            ' Reflects only pending condition edits; pending category price edits don't affect
            ' this value.
            Return cmdSave.Enabled
        End Get
    End Property

    Private Sub dgCond_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCond.CellValueChanged
        ' Also marks edits made through the grid, in addition to the table's row events.
        dtCondsChanged = True
    End Sub
End Class
