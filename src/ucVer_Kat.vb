' A user control for viewing and editing the cleaning categories in a grid. It loads them through
' FMReinigungLayer into one DataTable held in m_dtReinKat. Row events on that table set a single
' pending-change flag, which also enables Save and Cancel and is exposed through IDataChanged.
' Save writes only modified rows back to the data source. Adding or deleting a category goes
' straight to the data layer and then reloads the whole list. Closing asks before discarding
' pending edits and signals the host through the Closing event.
Imports ISH_Theming
Imports ISH.XMLStructure
Imports ISH.PlugInLib
Imports LROOESecure
Imports ISH.BLL.LROOE
Imports ISH.BLL.Reinigung
Imports ISH.BLL

Public Class ucVer_Kat
    Implements IDataChanged

    Private m_datasource As ISHDataSource
    Private m_PlugInManager As PlugInManager

    Private m_dtReinKat As Data.DataTable
    ''' <summary>
    ''' Set only through dtReinKatChanged, so it always matches the Enabled state of Save and
    ''' Cancel.
    ''' </summary>
    Private m_dtReinKatChanged As Boolean = False

    Public Sub New(ByVal dslrooe As ISHDataSource, ByVal PlugInManager As PlugInManager)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        m_datasource = dslrooe
        m_PlugInManager = PlugInManager
    End Sub

    Private Sub ucVer_Kat_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dgKat.AutoGenerateColumns = False
        FillReinKatList()
    End Sub

    ''' <summary>
    ''' Keeps the flag and both buttons in step, so DataChanged can read the button state instead of
    ''' the field.
    ''' </summary>
    Private WriteOnly Property dtReinKatChanged() As Boolean
        Set(ByVal value As Boolean)
            Me.m_dtReinKatChanged = value
            Me.cmdSave.Enabled = value
            Me.cmdCancel.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' Add and delete both call this, so any unsaved edits in the grid are discarded and the
    ''' pending flag is reset after each of them.
    ''' </summary>
    Private Sub FillReinKatList()
        Try
            Me.m_datasource.OpenConnection()
            If Not Me.m_dtReinKat Is Nothing Then
                ' The old table is replaced, not refilled, so row handlers are attached only to
                ' the new instance.
                Me.m_dtReinKat.Dispose()
                Me.m_dtReinKat = Nothing
            End If

            Me.m_dtReinKat = FMReinigungLayer.GetAllReinCategories(Me.m_datasource)
            dgKat.DataSource = Me.m_dtReinKat
            ' Handlers are attached after the table is filled, so loading the rows does not count
            ' as a change.
            AddHandler Me.m_dtReinKat.RowChanging, AddressOf Me.dtReinKatRowChanging
            AddHandler Me.m_dtReinKat.RowDeleting, AddressOf Me.dtReinKatRowDeleting


            Me.dtReinKatChanged = False
            m_datasource.CloseConnection()

        Catch ex As Exception
            Me.m_datasource.CloseConnection()
            ' The grid shows the table that is left, none when the query failed, and nothing is pending.
            dgKat.DataSource = Me.m_dtReinKat
            Me.dtReinKatChanged = False
            MsgBox("Fehler beim Laden der Reinigungskategorien!" + ControlChars.CrLf + ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try
    End Sub

    ''' <summary>
    ''' Fires before any edit to a row is committed, including an edit that is later cancelled.
    ''' </summary>
    Private Sub dtReinKatRowChanging(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Me.dtReinKatChanged = True
    End Sub

    Private Sub dtReinKatRowDeleting(ByVal sender As Object, ByVal e As System.Data.DataRowChangeEventArgs)
        Me.dtReinKatChanged = True
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Try
            ' Only rows in the Modified state are sent to UpdateReinKat. If one update throws, the
            ' rows already saved have been accepted, while the failing row and the rows after it
            ' stay Modified and Save stays enabled.
            For Each dr As System.Data.DataRow In Me.m_dtReinKat.Rows
                If dr.RowState = Data.DataRowState.Modified Then
                    ' The row's m2prostd value is passed as text through ToString, so a DBNull
                    ' value becomes an empty string.
                    FMReinigungLayer.UpdateReinKat(Me.m_datasource, CStr(dr("reinkat_id")), CStr(dr("reinkat_bez")), CStr(dr("reinkat_def")), CStr(dr("taetigkeiten")), dr("m2prostd").ToString)
                    dr.AcceptChanges()
                End If
            Next

            ' After the loop, this marks every remaining row as Unchanged.
            Me.m_dtReinKat.AcceptChanges()
            Me.dtReinKatChanged = False
        Catch ex As Exception
            Me.m_datasource.CloseConnection()
            MsgBox("Fehler beim Speichern der Änderungen!" + ControlChars.CrLf + ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' Restores every row to its last accepted values.
        m_dtReinKat.RejectChanges()
        dgKat.Refresh()
        ' Clearing and then resetting DataSource makes the grid rebuild its rows from the restored
        ' table.
        dgKat.DataSource = Nothing
        dgKat.DataSource = Me.m_dtReinKat

        Me.dtReinKatChanged = False
    End Sub

    Public Event Closing(ByVal sender As Object, ByVal e As EventArgs)

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        If Me.m_dtReinKatChanged Then
            Dim res As MsgBoxResult = MsgBox("Achtung, die Daten einer oder mehrerer Kategorien wurden verändert!" + _
                                                " Wollen Sie jetzt schliessen OHNE diese Änderungen zu speichern?", _
                                                MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, "Anderungen speichern...")
            Select Case res
                ' Cancel leaves the control open with its edits intact.
                Case MsgBoxResult.Cancel
                Case MsgBoxResult.No
                    ' Closing is raised only when the save succeeded; cmdSave_Click reports its own
                    ' errors and then leaves the changes pending.
                    Me.cmdSave_Click(Me, New EventArgs)
                    If Not Me.m_dtReinKatChanged Then RaiseEvent Closing(Me, New EventArgs)
                ' Yes closes and leaves the edits unsaved.
                Case MsgBoxResult.Yes
                    RaiseEvent Closing(Me, New EventArgs)
            End Select
        Else
            RaiseEvent Closing(Me, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' True while Save is enabled, which through the dtReinKatChanged setter means edits are
    ''' pending.
    ''' </summary>
    Public ReadOnly Property DataChanged() As Boolean Implements IDataChanged.DataChanged
        Get
            Return Me.cmdSave.Enabled
        End Get
    End Property

    Private Sub dgKat_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgKat.CellContentClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            If dgKat.Columns(e.ColumnIndex).Name = colDoc.Name Then
                ' The document dialog needs a current property ID. An empty ID means no valid plan
                ' is open.
                Dim LiegId As String = ZuweiRein.GetCurrentLiegId
                If LiegId <> String.Empty Then
                    Dim secpol As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend("Reinigungsmanagement", LiegId)
                    If secpol.AllowRead OrElse secpol.AllowWrite Then
                        ' The header joins the property ID and the category ID. For example, "L1"
                        ' and "5" give "L1--5".
                        Dim docheader As String = LiegId + "--" & dgKat.Rows(e.RowIndex).Cells(colID.Name).Value
                        ' Read permission is enough to open the dialog. The final argument passes
                        ' write permission on to it.
                        Dim frmDoc As New FDoc(m_datasource, m_PlugInManager, ZuweiRein.ReinDocCat, ZuweiRein.ReinDocWord_Kat, docheader, secpol.AllowWrite)
                        ZuweiRein.SetDocServerProperties(frmDoc)
                        frmDoc.ShowAZColumn = False
                        frmDoc.Text = "Dokumente - Reinigungskategorien"
                        frmDoc.ShowDialog(Me)
                        frmDoc.Dispose()
                    Else
                        MsgBox("Sie haben keine Rechte zum Verwalten der Dokumente!", MsgBoxStyle.Exclamation, "Dokumente...")
                    End If
                Else
                    MsgBox("Bitte wechseln Sie auf einen gültigen Plan einer Liegenschaft!", MsgBoxStyle.Exclamation, "Dokumente...")
                End If
            End If
        End If
    End Sub

    Private Sub dgKat_SelectionChanged(sender As Object, e As EventArgs) Handles dgKat.SelectionChanged
        ' Delete depends on at least one selected cell, so cmdDeleteKat_Click can read
        ' SelectedCells(0).
        If dgKat.SelectedCells.Count > 0 Then cmdDeleteKat.Enabled = True Else cmdDeleteKat.Enabled = False
    End Sub

    Private Sub cmdAddKat_Click(sender As Object, e As EventArgs) Handles cmdAddKat.Click
        Dim fNew As New FAddKat()
        If fNew.ShowDialog() = DialogResult.OK Then
            ' The new category is inserted right away, without using Save.
            FMReinigungLayer.InsertReinKat(m_datasource, fNew.txtName.Text, fNew.txtDefinition.Text)
            FillReinKatList()
            MsgBox("Reinigungskategorie erfolgreich angelegt.", MsgBoxStyle.Information, "Kategorie anlegen...")
        End If
        fNew.Dispose()

    End Sub

    Private Sub cmdDeleteKat_Click(sender As Object, e As EventArgs) Handles cmdDeleteKat.Click
        ' The category is taken from the row of the first selected cell, whichever column that
        ' cell is in.
        Dim selkat As DataRowView = CType(dgKat.Rows.Item(dgKat.SelectedCells(0).RowIndex).DataBoundItem, DataRowView)

        ' A category that is still in use is refused before the user is asked to confirm.
        If Not FMReinigungLayer.IsReinKatUsed(m_datasource, CInt(selkat("REINKAT_ID"))) Then
            If MsgBox("Wollen Sie diese Reinigungkategorie wirklich löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Löschen...") = MsgBoxResult.Yes Then
                FMReinigungLayer.DeleteReinKat(m_datasource, CInt(selkat("REINKAT_ID")))
                MsgBox("Reinigungskategorie wurde erfolgreich gelöscht.", MsgBoxStyle.Information, "Löschen...")
                FillReinKatList()
            End If
        Else
            MsgBox("Reinigungskategorie kann leider nicht gelöscht werden da Sie noch verwendet wird.", MsgBoxStyle.Exclamation, "Löschen...")
        End If
    End Sub

    Private Sub dgKat_CellValueNeeded(sender As Object, e As DataGridViewCellValueEventArgs) Handles dgKat.CellValueNeeded
        ' Each time the grid raises CellValueNeeded, the list is marked as changed and Save and
        ' Cancel become enabled.
        dtReinKatChanged = True
    End Sub
End Class
