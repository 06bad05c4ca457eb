' A user control for choosing a property and one of its objects, then viewing, adding, editing and
' deleting the cleaning areas stored under the key "LiegId-ObjID". The constructor fixes an
' initial key, and Load fills the combo sources and the grid. Choosing a property in cmbLieg
' rebuilds cmbObjekt, and choosing an object runs the ObjId setter, which stores both ids in
' My.Settings and the shared fields, reloads the areas and applies the object's read and write
' policy. Grid edits set dtReinBerChanged, which enables Save and Cancel. Save writes each row
' according to its RowState, and DataChanged reports pending changes to the host by reading
' cmdSave.Enabled.
Imports ISH.XMLStructure
Imports System.Data
Imports ISH.PlugInLib
Imports ISH.BLL.LROOE
Imports ISH.BLL.Reinigung.FMReinigungLayer

Public Class ucVer_ReinBer

    Implements IDataChanged

    ''' <summary>
    ''' Every fill, save and add goes through this source, and each fill method opens the connection
    ''' and closes it again in both its success and error paths.
    ''' </summary>
    Private m_datasource As ISHDataSource
    ''' <summary>
    ''' Shared, so every instance of this control reads and overwrites the same property id;
    ''' together with m_ObjID it forms the key "LiegId-ObjID" passed to the data layer.
    ''' </summary>
    Private Shared m_LiegId As String
    Private Shared m_ObjID As String
    ''' <summary>
    ''' The cleaning-area table bound to dgReinBer. FillReinBer replaces it on every load, and Save
    ''' and Cancel work on its row states.
    ''' </summary>
    Private m_dtReinBer As DataTable
    ''' <summary>
    ''' Written only through the dtReinBerChanged property, so the Save and Cancel buttons always
    ''' follow it.
    ''' </summary>
    Private m_dtReinBerChanged As Boolean
    ''' <summary>
    ''' Policy of the object chosen last, set in cmbObjekt_SelectedValueChanged.
    ''' </summary>
    Private m_SecPolicy As LROOESecurityPolicy
    Private m_PlugInManager As PlugInManager

    Public Event Closing(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' When LiegId is left empty, both ids are taken from the current plan's file name instead.
    ''' </summary>
    Public Sub New(ByVal dslrooe As ISHDataSource, ByVal PlugMag As PlugInManager, Optional ByVal LiegId As String = "", Optional ByVal ObjId As String = "")
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        m_datasource = dslrooe
        m_LiegId = LiegId
        m_ObjID = ObjId

        m_PlugInManager = PlugMag


        ' Example: a file named "123456-789_EG" matches "######-###*" (six digits, hyphen, three
        ' digits, then anything), giving LiegId "123456" from Substring(0,6) and ObjID "789" from
        ' Substring(7,3). A name that does not match leaves both ids empty.
        If LiegId = String.Empty Then
            Dim strTmpPlanDatei As String = ISH.XMLStructure.XMLDocument.XMLDoc.CurrentXMLDoc.XMLPath
            strTmpPlanDatei = System.IO.Path.GetFileNameWithoutExtension(strTmpPlanDatei)
            If strTmpPlanDatei Like "######-###*" Then
                m_LiegId = strTmpPlanDatei.Substring(0, 6)
                m_ObjID = strTmpPlanDatei.Substring(7, 3)
            End If
        End If

        hlp.InitializeHelpNamespaceFromType(GetType(ZuweiRein))
    End Sub

    ''' <summary>
    ''' The grid column sources are filled before FillReinBer binds the rows, so their combo cells
    ''' can show names for the stored ids. The areas first load with the key from the constructor,
    ''' and the combos are then set from the first selected room, if any.
    ''' </summary>
    Private Sub ucVer_ReinBer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        Dim strLiegId As String = My.Settings.LiegId
        Dim strObjId As String = My.Settings.ObjId

        ' With auto-generation off, only the designer's columns are shown.
        dgReinBer.AutoGenerateColumns = False

        FillFirmaAndCondDGCols()
        FillLiegCombo()
        FillFirma()
        FillReinBer()

        ' Setting cmbLieg first fires cmbLieg_SelectedValueChanged, which rebuilds the object
        ' list; only then can cmbObjekt.SelectedValue find its value. The id uses the same layout
        ' as the plan file name: six characters for the property and three characters after the
        ' hyphen for the object.
        Dim strTmpArrIDs As String() = ISH.BLL.Common.ObjectKeyProvider.GetObjIds_FromROOMs_Arr()

        If strTmpArrIDs Is Nothing = False Then

            If strTmpArrIDs.Length > 0 Then

                cmbLieg.SelectedValue = strTmpArrIDs(0).Substring(0, 6)
                cmbObjekt.SelectedValue = strTmpArrIDs(0).Substring(7, 3)

            End If

        End If

    End Sub

#Region "Properties"

    ''' <summary>
    ''' "-1" is the value of every "Bitte wählen..." or "kein Objekt" row, so that value disables
    ''' the editor and skips the reload.
    ''' </summary>
    Private WriteOnly Property ObjId() As String
        Set(ByVal value As String)
            cmbCondition.Enabled = value <> "-1"
            cmbFirma.Enabled = value <> "-1"
            cmdAddBer.Enabled = value <> "-1"


            My.Settings.ObjId = value

            ' Settings are written first and the shared fields are read back from them, so
            ' m_LiegId always follows whatever cmbLieg currently shows.
            My.Settings.LiegId = cmbLieg.SelectedValue
            m_LiegId = My.Settings.LiegId
            m_ObjID = My.Settings.ObjId
            If Not m_ObjID = "-1" Then
                FillReinBer()
            End If
        End Set
    End Property

    ''' <summary>
    ''' Toggles Save and Cancel together with the flag; DataChanged reads cmdSave.Enabled, so these
    ''' buttons are the pending-change state the host sees.
    ''' </summary>
    Private WriteOnly Property dtReinBerChanged() As Boolean
        Set(ByVal value As Boolean)
            m_dtReinBerChanged = value

            cmdCancel.Enabled = value
            cmdSave.Enabled = value
        End Set
    End Property

#End Region


#Region "Fill Combos"
    ''' <summary>
    ''' The grid combo columns get every company and every condition so that any stored id can be
    ''' displayed; CellValueChanged narrows a single row's conditions later. Errors are swallowed
    ''' after the connection is closed.
    ''' </summary>
    Private Sub FillFirmaAndCondDGCols()
        Try
            m_datasource.OpenConnection()

            'Firmen-Spalte auffüllen
            colFirma.ValueMember = "ID"
            colFirma.DisplayMember = "NAME"
            colFirma.DataSource = m_datasource.RunQuery("SELECT * FROM T_REIN_FIRMA")

            'Kondition-Spalte auffüllen
            colCond.ValueMember = "ID"
            colCond.DisplayMember = "NAME"
            colCond.DataSource = m_datasource.RunQuery("SELECT * FROM T_REIN_FIRMA_COND")

            m_datasource.CloseConnection()
        Catch ex As Exception
            m_datasource.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Lists the projects with classid 2 as "rkv_key name", using Wirtschaftskoerper from
    ''' T_LIEGENSCHAFT when present and otherwise fmsproject.name, sorted by that name.
    ''' </summary>
    Private Sub FillLiegCombo()


        Try
            m_datasource.OpenConnection()

            Dim strSQL As String =
                "SELECT fmsproject.rkv_key + ' ' + CASE WHEN Wirtschaftskoerper IS NULL THEN fmsproject.name else Wirtschaftskoerper END as  LIEGNAME, " & vbNewLine
            strSQL &= "fmsproject.rkv_key as liegid FROM " & vbNewLine
            strSQL &= "fmsproject " & vbNewLine
            strSQL &= "left join T_LIEGENSCHAFT on fmsproject.rkv_key=t_liegenschaft.liegid" & vbNewLine
            strSQL &= "where fmsproject.classid = 2" & vbNewLine
            strSQL &= "ORDER BY CASE WHEN Wirtschaftskoerper IS NULL THEN fmsproject.name else Wirtschaftskoerper END ASC;"


            Dim dtLiegenschaft As DataTable = m_datasource.RunQuery(strSQL)


            Dim secPolicy As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicy("Reinigungsmanagement")
            ' The per-property read check runs only when the group level is above 100; otherwise
            ' every row stays. Rows are collected first and removed after the loop, because
            ' removing them while enumerating Rows would break the enumeration. A row whose policy
            ' lookup throws is kept.
            If secPolicy.GroupLevel > 100 Then

                ' Liegenschaftstabelle durchlaufen und in separaten Rows die Policy
                ' der jeweiligen Liegenschaft anhand der Liegenschaftsid ermitteln.
                ' Ergibt der Aufruf abhängig von der LiegId keine Leserechte, so wird die Liegenschaftszeile
                ' aus der Liegenschaftstabelle entfernt, so dass der Nutzer die Liegenschaft nicht wählen kann.
                Dim drToRemove As New ArrayList()
                For Each drTmplieg As DataRow In dtLiegenschaft.Rows
                    Try
                        Dim tmpSecPolicy As LROOESecurityPolicy =
                        LROOESecurityProvider.GetInheritedSecPolicyProjectDependend("Reinigungsmanagement", drTmplieg("LIEGID"))
                        If (tmpSecPolicy.AllowRead = False) Then
                            drToRemove.Add(drTmplieg)
                        End If
                    Catch ex As Exception

                    End Try
                Next
                For Each drTmpLieg As DataRow In drToRemove
                    dtLiegenschaft.Rows.Remove(drTmpLieg)
                Next
            End If


            ' Column 0 is LIEGNAME and column 1 is LIEGID, following the SELECT order. The
            ' placeholder goes to index 0 only when at least one property remains.
            If dtLiegenschaft IsNot Nothing AndAlso dtLiegenschaft.Rows.Count <> 0 Then
                Dim drLiegDefault As DataRow = dtLiegenschaft.NewRow()
                drLiegDefault(0) = "Bitte wählen..."
                drLiegDefault(1) = "-1"
                dtLiegenschaft.Rows.InsertAt(drLiegDefault, 0)
            End If




            cmbLieg.DisplayMember = "LIEGNAME"
            cmbLieg.ValueMember = "LIEGID"
            ' Display and value members are set before DataSource so the binding uses the right
            ' columns; binding then fires cmbLieg_SelectedValueChanged.
            cmbLieg.DataSource = dtLiegenschaft
            m_datasource.CloseConnection()
        Catch ex As Exception
            m_datasource.CloseConnection()
        End Try
    End Sub

    ''' <summary>
    ''' Loads the areas for "m_LiegId-m_ObjID", e.g. "123456-000" when "Alle Objekte" is chosen.
    ''' Each call binds a new table, so any unsaved edits in the previous table are not carried
    ''' over.
    ''' </summary>
    Private Sub FillReinBer()
        Try
            m_datasource.OpenConnection()

            m_dtReinBer = ISH.BLL.Reinigung.FMReinigungLayer.GetReinBers(m_datasource, m_LiegId & "-" & m_ObjID)
            dgReinBer.DataSource = m_dtReinBer

            AddHandler m_dtReinBer.RowChanging, AddressOf dtReinBerRowChanging
            AddHandler m_dtReinBer.RowDeleting, AddressOf dtReinBerRowDeleting

            ' Reset after the handlers are attached, so a fresh load never counts as a change.
            dtReinBerChanged = False

            m_datasource.CloseConnection()
        Catch ex As Exception
            m_datasource.CloseConnection()
            ' The previous key's areas must not stay editable under the new key.
            dgReinBer.DataSource = Nothing
            dtReinBerChanged = False
            MsgBox("Fehler beim Laden der Reinigungsbereiche!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try
    End Sub

    ''' <summary>
    ''' An empty or missing result is replaced by an ID/NAME table whose only row is -1 "keine Firma
    ''' vorhanden!". Otherwise a -1 placeholder is put at the top. Binding fires
    ''' cmbFirma_SelectedIndexChanged, which loads that company's conditions.
    ''' </summary>
    Private Sub FillFirma()
        Try
            m_datasource.OpenConnection()

            Dim dtFirma As DataTable = m_datasource.RunQuery("SELECT * FROM T_REIN_FIRMA ORDER BY NAME")

            If dtFirma Is Nothing OrElse dtFirma.Rows.Count = 0 Then
                If dtFirma Is Nothing Then dtFirma = New DataTable
                If Not dtFirma.Columns.Contains("ID") Then dtFirma.Columns.Add("ID", GetType(Integer))
                If Not dtFirma.Columns.Contains("NAME") Then dtFirma.Columns.Add("NAME", GetType(String))

                Dim drFirmaDefault As DataRow = dtFirma.NewRow()
                drFirmaDefault("ID") = -1
                drFirmaDefault("NAME") = "keine Firma vorhanden!"
                dtFirma.Rows.Add(drFirmaDefault)
            Else
                Dim drFirmaDefault As DataRow = dtFirma.NewRow()
                drFirmaDefault("ID") = -1
                drFirmaDefault("NAME") = "Bitte wählen..."
                dtFirma.Rows.InsertAt(drFirmaDefault, 0)
            End If


            cmbFirma.ValueMember = "ID"
            cmbFirma.DisplayMember = "NAME"
            cmbFirma.DataSource = dtFirma
            m_datasource.CloseConnection()
        Catch ex As Exception
            m_datasource.CloseConnection()
        End Try
    End Sub
#End Region

#Region "Events"

    ''' <summary>
    ''' Any edit or deletion of a bound row marks the table as pending, whether it comes from the
    ''' grid, Delete or the person selector.
    ''' </summary>
    Private Sub dtReinBerRowChanging(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        dtReinBerChanged = True
    End Sub

    Private Sub dtReinBerRowDeleting(ByVal sender As Object, ByVal e As DataRowChangeEventArgs)
        dtReinBerChanged = True
    End Sub


    ''' <summary>
    ''' The placeholder property gets a one-row table with value "-1". Otherwise the code lists
    ''' projects with classid 3 whose rkv_key starts with the chosen property id, using the last
    ''' three characters as OBJID.
    ''' </summary>
    Private Sub cmbLieg_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLieg.SelectedValueChanged

        Try

            Dim dtObjekt As New DataTable


            If cmbLieg.SelectedValue = "-1" Then
                dtObjekt.Columns.Add("OBJNAME", GetType(String))
                dtObjekt.Columns.Add("OBJID", GetType(String))

                Dim drObj As DataRow = dtObjekt.NewRow
                drObj(0) = "kein Objekt vorhanden!"
                drObj(1) = "-1"

                dtObjekt.Rows.Add(drObj)

            Else
                m_datasource.OpenConnection()

                ' Weil es keine richtige Verknüpfung zwischen den FMS-Objekten und Räumen gibt

                Dim strSQL As String =
                    "SELECT fmsproject.rkv_key + ' ' + CASE WHEN bez IS NULL THEN fmsproject.name else bez END as  OBJNAME, right(fmsproject.rkv_key,3) as objid " & vbNewLine
                strSQL &= "FROM fmsproject" & vbNewLine
                strSQL &= "left join T_OBJEKT on fmsproject.rkv_key = t_objekt.liegid + '-' + t_objekt.objid" & vbNewLine
                ' Single quotes in the selected id are doubled, so the value stays one SQL string
                ' literal.
                strSQL &= "WHERE left(fmsproject.rkv_key,6)='" & Replace(CStr(cmbLieg.SelectedValue), "'", "''") & "' and fmsproject.classid=3" & vbNewLine
                strSQL &= "ORDER BY fmsproject.rkv_key"
                dtObjekt = m_datasource.RunQuery(strSQL)

                If dtObjekt IsNot Nothing AndAlso dtObjekt.Rows.Count <> 0 Then
                    Dim drObjekt As DataRow = dtObjekt.NewRow()
                    drObjekt(0) = "Alle Objekte"
                    ' "000" stands for the whole property. "Bitte wählen..." is then inserted
                    ' above it, so the final order is placeholder, "Alle Objekte", then the
                    ' objects.
                    drObjekt(1) = "000"
                    dtObjekt.Rows.InsertAt(drObjekt, 0)
                    drObjekt = dtObjekt.NewRow()
                    drObjekt(0) = "Bitte wählen..."
                    drObjekt(1) = "-1"
                    dtObjekt.Rows.InsertAt(drObjekt, 0)
                End If

                m_datasource.CloseConnection()
            End If


            cmbObjekt.DisplayMember = "OBJNAME"
            cmbObjekt.ValueMember = "OBJID"
            ' Binding fires cmbObjekt_SelectedValueChanged with the first row, usually the "-1"
            ' placeholder, which clears the grid and locks the editor.
            cmbObjekt.DataSource = dtObjekt
        Catch ex As Exception
            m_datasource.CloseConnection()
        End Try
    End Sub

    Private Sub cmbObjekt_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbObjekt.SelectedValueChanged
        ' The ObjId setter runs first; it updates the shared ids and may already reload the areas
        ' before the policy check below.
        ObjId = cmbObjekt.SelectedValue

        If Not m_ObjID = "-1" Then
            'Anhand der ID's die Zugriffsprüfung Leserecht durchführen.
            ' Wenn Leserecht bestehend, FillReinBer, Zeile verstecken und nicht wählbar machen

            If m_ObjID = "000" Then
                ' For "000" the policy is looked up for the property alone, otherwise for the full
                ' "LiegId-ObjID" key. Without read rights the grid is emptied.
                m_SecPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend("Reinigungsmanagement", m_LiegId)
            Else
                m_SecPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend("Reinigungsmanagement", m_LiegId & "-" & m_ObjID)
            End If

            If m_SecPolicy.AllowRead Then
                FillReinBer()
            Else
                dgReinBer.DataSource = Nothing
            End If

            ' Entfernen-Button anzeigen wenn Schreibrecht vorhanden
            colDelete.Visible = m_SecPolicy.AllowWrite
            ' Write rights decide the delete column, whether the grid is read-only and whether the
            ' editor is enabled, overriding the enabling done by the ObjId setter.
            dgReinBer.ReadOnly = Not (m_SecPolicy.AllowWrite)

            ' Felder im unteren Editor sperren
            cmbCondition.Enabled = m_SecPolicy.AllowWrite
            cmbFirma.Enabled = m_SecPolicy.AllowWrite
            cmdAddBer.Enabled = m_SecPolicy.AllowWrite
        Else
            'Falls kein Objekt gewählt ist, die Reinigungsbereiche entfernen
            dgReinBer.DataSource = Nothing
            ' Alle Felder im unteren Editor sperren
            cmbCondition.Enabled = False
            cmbFirma.Enabled = False
            cmdAddBer.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the conditions of the selected company; CInt needs a numeric SelectedValue. An empty
    ''' result gets one -1 "keine Kondition vorhanden!" row, a non-empty one a -1 placeholder on
    ''' top, and binding then fires cmbCondition_SelectedIndexChanged.
    ''' </summary>
    Private Sub cmbFirma_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbFirma.SelectedIndexChanged
        Try
            m_datasource.OpenConnection()

            Dim dtKonditionen As DataTable = m_datasource.RunQuery("SELECT * FROM T_REIN_FIRMA_COND WHERE FIRMA_ID=" & CInt(cmbFirma.SelectedValue))

            If dtKonditionen Is Nothing OrElse dtKonditionen.Rows.Count = 0 Then
                Dim drCondDefault As DataRow = dtKonditionen.NewRow()
                drCondDefault("ID") = -1
                drCondDefault("NAME") = "keine Kondition vorhanden!"
                dtKonditionen.Rows.Add(drCondDefault)
            Else
                Dim drCondDefault As DataRow = dtKonditionen.NewRow()
                drCondDefault("ID") = -1
                drCondDefault("NAME") = "Bitte wählen..."
                dtKonditionen.Rows.InsertAt(drCondDefault, 0)
            End If
            cmbCondition.ValueMember = "ID"
            cmbCondition.DisplayMember = "NAME"
            cmbCondition.DataSource = dtKonditionen
            m_datasource.CloseConnection()
        Catch ex As Exception
            m_datasource.CloseConnection()
        End Try
    End Sub

    Private Sub cmbCondition_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCondition.SelectedIndexChanged
        ' Both condition placeholders carry -1, so Add is enabled only when a real condition is
        ' chosen.
        cmdAddBer.Enabled = (cmbCondition.SelectedValue <> "-1")
    End Sub

    ''' <summary>
    ''' Creates the area in two steps: a base row under a new id, named after the company's display
    ''' text and filed under the current key, then an extra row linking the company and condition
    ''' with an empty person. FillReinBer then shows it.
    ''' </summary>
    Private Sub cmdAddBer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddBer.Click

        Try
            Dim intNewReinBerID As Integer = GetNewReinigungsbereichID(m_datasource)
            InsertUpdateReinigunsBereich(m_datasource, True, intNewReinBerID, cmbFirma.Text, m_LiegId & "-" & m_ObjID)
            InsertUpdateReinigungsBereichZusatz(m_datasource, True, intNewReinBerID, cmbFirma.SelectedValue, cmbCondition.SelectedValue, "")
            MsgBox("Reinigungsbereich erfolgreich angelegt!", MsgBoxStyle.Information, "Anlegen...")
            FillReinBer()
        Catch ex As Exception
            MsgBox("Fehler beim Anlegen des Reinigunsbereichs!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Anlegen...")
            m_datasource.CloseConnection()
        End Try

    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        ' Only raises Closing; the host decides what closing means.
        RaiseEvent Closing(Me, New EventArgs)
    End Sub

    Private Sub dgReinBer_DataError(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewDataErrorEventArgs) Handles dgReinBer.DataError
        ' Stops DataGridView from throwing its data error, for example when a combo cell's value
        ' is missing from its DataSource.
        e.ThrowException = False
    End Sub

    ''' <summary>
    ''' Deleted rows remove both the base row and the extra row. Modified rows update the base row,
    ''' then update the extra row if it exists or insert it if not. AcceptChanges runs only after
    ''' every row succeeded, so after an error the states and the Save button stay as they were.
    ''' </summary>
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        Try
            For Each drReinBer As DataRow In m_dtReinBer.Rows
                Select Case drReinBer.RowState
                    Case DataRowState.Deleted
                        ' A deleted row's current values can't be read, so the id comes from the
                        ' Original version.
                        ISH.BLL.Reinigung.FMReinigungLayer.DeleteReinigungsbereich(m_datasource, drReinBer("reinber_id", DataRowVersion.Original))
                        ISH.BLL.Reinigung.FMReinigungLayer.DeleteReinigungsbereichZusatz(m_datasource, drReinBer("reinber_id", DataRowVersion.Original))
                    Case DataRowState.Modified
                        InsertUpdateReinigunsBereich(m_datasource, False, drReinBer("reinber_id").ToString, drReinBer("reinber_bez").ToString, m_LiegId & "-" & m_ObjID)
                        If CheckReinigungsBereichZusatzExist(m_datasource, drReinBer("reinber_id").ToString) Then
                            InsertUpdateReinigungsBereichZusatz(m_datasource, False, drReinBer("reinber_id"), drReinBer("firma_id"), drReinBer("cond_id"), drReinBer("pers_ID"))
                        Else
                            InsertUpdateReinigungsBereichZusatz(m_datasource, True, drReinBer("reinber_id"), drReinBer("firma_id"), drReinBer("cond_id"), drReinBer("pers_ID"))
                        End If
                End Select
            Next
            m_dtReinBer.AcceptChanges()
            dtReinBerChanged = False
        Catch ex As Exception
            MsgBox("Fehler beim Speichern der Änderungen!" & vbNewLine & ex.Message, MsgBoxStyle.Critical, "Fehler...")
        End Try

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' RejectChanges restores the table; setting DataSource to Nothing and back makes the grid
        ' rebuild from the restored rows.
        m_dtReinBer.RejectChanges()
        dgReinBer.Refresh()

        dgReinBer.DataSource = Nothing
        dgReinBer.DataSource = m_dtReinBer

        dtReinBerChanged = False
    End Sub

    ''' <summary>
    ''' When a row's company changes, that row's condition cell is limited to the company's
    ''' conditions. Any cell change, including one from a header index, ends with the table marked
    ''' as pending.
    ''' </summary>
    Private Sub dgReinBer_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgReinBer.CellValueChanged
        If e.RowIndex >= 0 Then
            If dgReinBer.Columns(e.ColumnIndex).Name = colFirma.Name Then

                Try
                    'Falls bei den Konditionen eine Zeile aktiv ist, deren Firma_Id nicht importiert wurde (Reinigungsfirma muss vorher noch angelegt werden und dann per Import eingelesen werden)
                    ' , die Kondition aber bereits existiert, dann wird beim Öffnen sofort eine Exception ausgelöst.
                    ' Daher den try Block setzen, um beim Öffnen des Plugins die Exception zu vermeiden.

                    Dim obFirmaId As Object = dgReinBer.Rows(e.RowIndex).Cells(colFirma.Name).Value
                    Dim intFirmaID As Integer
                    ' IIf evaluates both branches and returns Object, so DBNull becomes the string
                    ' "-1", which converts to the Integer -1.
                    intFirmaID = IIf(IsDBNull(obFirmaId), "-1", obFirmaId)
                    colCond.ValueMember = "ID"
                    colCond.DisplayMember = "NAME"
                    Dim dtCond As DataTable = m_datasource.RunQuery("SELECT * FROM T_REIN_FIRMA_COND WHERE FIRMA_ID=" & intFirmaID)

                    ' With no conditions the cell gets a single row with a null ID, matching an
                    ' empty condition value.
                    If dtCond.Rows.Count = 0 Then
                        Dim drCondDefault As DataRow = dtCond.NewRow()
                        drCondDefault("ID") = DBNull.Value
                        drCondDefault("Name") = "Keine Kondition vorhanden"
                        dtCond.Rows.Add(drCondDefault)
                    End If

                    Dim dgc As DataGridViewComboBoxCell = CType(dgReinBer.Rows(e.RowIndex).Cells(colCond.Name), DataGridViewComboBoxCell)
                    dgc.ValueMember = "ID"
                    dgc.DisplayMember = "Name"
                    dgc.DataSource = dtCond
                    m_datasource.CloseConnection()
                Catch ex As Exception
                    m_datasource.CloseConnection()
                End Try


            End If
        End If
        dtReinBerChanged = True
    End Sub

    Private Sub dgReinBer_CellBeginEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles dgReinBer.CellBeginEdit

    End Sub

    ''' <summary>
    ''' Handles the three button columns: delete, documents and person assignment.
    ''' </summary>
    Private Sub dgReinBer_CellContentClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgReinBer.CellContentClick
        If e.RowIndex >= 0 Then
            If dgReinBer.Columns(e.ColumnIndex).Name = colDelete.Name Then
                'Löschen des Eintrags
                If MsgBox("Wollen Sie diesen Reinigungsbereich wirklich löschen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation, "Löschen...") = MsgBoxResult.Yes Then
                    ' Delete only marks the row, which raises RowDeleting and enables Save; the
                    ' database row is removed in cmdSave_Click.
                    CType(dgReinBer.Rows(e.RowIndex).DataBoundItem, DataRowView).Row.Delete()
                End If
            ElseIf dgReinBer.Columns(e.ColumnIndex).Name = colDoc.Name Then
                Dim strObjId As String = m_LiegId & "-" & m_ObjID

                ' Documents need a property id and read or write rights at property level; write
                ' rights are passed on to the dialog.
                If m_LiegId <> String.Empty Then

                    Dim secpolOE As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend("Reinigungsmanagement", m_LiegId)
                    If secpolOE.AllowRead OrElse secpolOE.AllowWrite Then
                        'Falls OK ist, öffnen des Fremddokument-Fensters
                        'Dokumenten-Formular anzeigen
                        Dim strGeoObjid As String = strObjId & "--" & dgReinBer.Rows(e.RowIndex).Cells(colReinBerID.Name).Value
                        ' Example: key "123456-789" and area id 42 give the document object id
                        ' "123456-789--42".
                        Dim frmFDoc As New FDoc(m_datasource, m_PlugInManager, ZuweiRein.ReinDocCat, ZuweiRein.ReinDocWord_Ber, strGeoObjid, secpolOE.AllowWrite)
                        ZuweiRein.SetDocServerProperties(frmFDoc)
                        frmFDoc.ShowAZColumn = False
                        frmFDoc.Text = "Dokumente - Reinigungsbereiche"
                        frmFDoc.ShowDialog(Me)
                        Call frmFDoc.Dispose()
                        frmFDoc = Nothing
                    Else
                        MsgBox("Sie haben keine Rechte zum Verwalten der Dokumente!", MsgBoxStyle.Exclamation, "Dokumente...")
                    End If

                Else
                    MsgBox("Bitte wechseln Sie auf einen gültigen Plan einer Liegenschaft!", MsgBoxStyle.Exclamation, "Dokumente...")
                End If
            ElseIf dgReinBer.Columns(e.ColumnIndex).Name = colPersonZuw.Name Then
                Dim frmPersonSelector As ISH.BLL.Persons.PersonSelector
                frmPersonSelector = New ISH.BLL.Persons.PersonSelector(dgReinBer.Rows(e.RowIndex).Cells(colPersonPNR.Name).Value.ToString, 5, m_datasource, "T_FMS_PERSON")
                frmPersonSelector.ShowVirtuellePersonen = True
                If frmPersonSelector.ShowSelector(Nothing) = Windows.Forms.DialogResult.OK Then
                    ' Writing into the bound row raises RowChanging, so the person assignment
                    ' enables Save and is stored on the next save.
                    CType(dgReinBer.Rows(e.RowIndex).DataBoundItem, DataRowView).Row.Item("Pers_ID") = frmPersonSelector.PNRs
                    CType(dgReinBer.Rows(e.RowIndex).DataBoundItem, DataRowView).Row.Item("PersonZuw") = frmPersonSelector.Names
                End If
            End If
        End If
    End Sub

#End Region

#Region "IDataChanged"

    ''' <summary>
    ''' cmdSave.Enabled is set only by the dtReinBerChanged setter, so this is true exactly while
    ''' unsaved edits exist.
    ''' </summary>
    Public ReadOnly Property DataChanged() As Boolean Implements IDataChanged.DataChanged
        Get
            Return cmdSave.Enabled
        End Get
    End Property

#End Region

End Class
