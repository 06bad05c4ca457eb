' Provides a plug-in user control that reads and writes Reinigung assignments for the elements
' selected in the graphic view, stored separately for each version. On load it finds the
' configured data source, reads the security policies, fills the version and category combos and
' registers a ReinDataProvider. From then on, each selection change loads the existing rows of the
' selected elements into the input controls and flags fields whose values differ between elements.
' The assign buttons either write a whole row (insert or update) or a single field to every
' selected element, and then republish through the provider. Management views, a base view
' (ZuweiGrundRein) and report windows can replace or sit beside the main panel, and
' m_VerwaltActive, m_EnableEvents and m_ReportWindows hold the state that keeps these paths from
' stepping on each other.
Imports ISH
Imports ISH.PlugInLib
Imports ISH.BLL
Imports ISH.BLL.LROOE
Imports ISH.XMLStructure
Imports ISH.ISHCollections
Imports ISH.ISH2DEngine.ISHGraphObjects

''' <summary>
''' The category string here matches ReinCategory, the key that CheckRights and LoadHeader use for
''' their policy lookups.
''' </summary>
<PlugInInfo("Reinigungsmanagement", True, "Reinigungsmanagement")> _
<SecurityInfo("Reinigungsmanagement")> _
Public Class ZuweiRein
    Inherits AbstractPlugInUC

    ''' <summary>
    ''' Set only by CheckDataSource, and only when the active project has the data source named in
    ''' My.Settings.DataSource. Otherwise it stays Nothing, which XMLDocChanged checks before using
    ''' it.
    ''' </summary>
    Private m_datasource As ISHDataSource

    Sub New()
        ' Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

    End Sub

    ''' <summary>
    ''' Holds the selected elements that have a non-empty RKVId. It is refilled only when the first
    ''' selected element matches the ID patterns in SelectedGraphElementsChanged. Every assign and
    ''' delete button loops over this list.
    ''' </summary>
    Private m_SelectedElements As New List(Of ISHGBase)
    ''' <summary>
    ''' True while a management view (Firmen, ReinBer, Kat) fills panMain. During that time
    ''' SelectedGraphElementsChanged only clears the row list and updates report windows.
    ''' </summary>
    Private m_VerwaltActive As Boolean = False
    ''' <summary>
    ''' Cleared by FillVersCombo while it rebinds cmbVersion, so that
    ''' cmbVersion_SelectedValueChanged ignores the intermediate selections the rebinding raises.
    ''' </summary>
    Private m_EnableEvents As Boolean = True
    ''' <summary>
    ''' The management view currently shown. CheckOpenVerw casts it to IDataChanged, so every view
    ''' placed here must implement that interface.
    ''' </summary>
    Private m_CurrentucVer As UserControl
    Private m_ucVer_Firmen As ucVer_Firmen
    Private m_ucVer_ReinBer As ucVer_ReinBer
    Private m_ucVer_Kat As ucVer_Kat
    ''' <summary>
    ''' The base view opened by cmdRaumGrundRein. A new selection disposes it before loading.
    ''' </summary>
    Private m_GrundRein As ZuweiGrundRein
    ''' <summary>
    ''' The rows of the current selection, keyed by RKV_ID. CompareReinZuw reads them to find fields
    ''' that differ between elements.
    ''' </summary>
    Private m_ReinZuwList As New System.Collections.Generic.Dictionary(Of String, BLL.Reinigung.ReinigungRow)
    Private m_DataProvider As Reinigungsmanagement.ReinDataProvider
    Private m_SecPolicy As LROOESecurityPolicy
    Private m_SecPolicyBest As LROOESecurityPolicy
    Private m_SecPolicyPlan As LROOESecurityPolicy
    Private m_SecPolicyVers As LROOESecurityPolicy
    ''' <summary>
    ''' The user ID passed with every insert, update and delete. It stays -1 when no current user is
    ''' known at load.
    ''' </summary>
    Private m_UID As Integer = -1
    ''' <summary>
    ''' Makes FillVersCombo pick a Bestand version the first time it finds one, even if it has
    ''' already selected the saved version. It is cleared only once such a row exists.
    ''' </summary>
    Private m_LoadBestandsVersionFirstLoad As Boolean = True

    'Konstante für die Anzeige für Zugewiesen
    Private Const ReinZuwJa As String = "Ja"
    Private Const ReinZuwNein As String = "Nein"
    ''' <summary>
    ''' Both not-available markers are shown when the selected elements have no row at all.
    ''' </summary>
    Private Const ReinZuwDateND As String = "**ND**"
    Private Const ReinZuwUserND As String = "**ND**"
    ''' <summary>
    ''' Day.month.year with 24-hour time and seconds. It is used for the change date read from a row
    ''' and for the current time after an assignment.
    ''' </summary>
    Private Const ReinZuwDateFormat As String = "dd.MM.yyyy HH:mm:ss"
    Private Const ReinCategory As String = "Reinigungsmanagement"

    ' Dok Namen/Pfade	    
    Public Const ReinDocCat = 100
    Public Const ReinDocWord_Kat = 101
    Public Const ReinDocWord_Ber = 102
    Public Const ReinDocWord_Firmen = 103

    ''' <summary>
    ''' Open report windows keyed by their ID. Entries are added in Reports_Click and removed in
    ''' ReportFormClosing, except during CloseAllReportWindows.
    ''' </summary>
    Private m_ReportWindows As New System.Collections.Generic.Dictionary(Of Guid, FReports)

    ''' <summary>
    ''' Shared by all instances. GetCurrentLiegId fills it lazily, and XMLDocChanged resets it to
    ''' empty so that the next call reads the new document.
    ''' </summary>
    Private Shared m_CurrentLieg As String = String.Empty


    ''' <summary>
    ''' Returns -1 when nothing is selected or the selected value is DBNull. The placeholder row
    ''' built in FillVersCombo also has ID -1, so callers use -1 to mean "no real version".
    ''' </summary>
    Public ReadOnly Property VersionID() As Integer
        Get
            If cmbVersion.SelectedValue IsNot Nothing AndAlso Not IsDBNull(cmbVersion.SelectedValue) Then
                Return CInt(cmbVersion.SelectedValue)
            Else
                Return -1
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reads the BESTAND column of the bound DataRowView. Both the loaded version table and the
    ''' placeholder table have that column.
    ''' </summary>
    Public ReadOnly Property VersionBestand() As Boolean
        Get
            If cmbVersion.SelectedValue IsNot Nothing AndAlso Not IsDBNull(cmbVersion.SelectedValue) Then
                Return CBool(CType(cmbVersion.SelectedItem, System.Data.DataRowView)("BESTAND"))
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Uses the Bestand policy for a Bestand version and the Planung policy for any other version.
    ''' Example: Bestand write allowed, Planung write denied, and a Bestand version selected gives
    ''' True; switching to a planning version gives False. The policies must already be set by
    ''' CheckRights.
    ''' </summary>
    Public ReadOnly Property AllowWrite() As Boolean
        Get
            Return (m_SecPolicyBest.AllowWrite And VersionBestand) Or (m_SecPolicyPlan.AllowWrite And Not VersionBestand)
        End Get
    End Property

    ''' <summary>
    ''' Same split as AllowWrite, but a Bestand version is checked against the general m_SecPolicy
    ''' rather than the Bestand policy.
    ''' </summary>
    Public ReadOnly Property AllowRead() As Boolean
        Get
            Return (m_SecPolicy.AllowRead And VersionBestand) Or (m_SecPolicyPlan.AllowRead And Not VersionBestand)
        End Get
    End Property

    ''' <summary>
    ''' The RKVIds of m_SelectedElements as an array, in selection order, passed to
    ''' GetReinigungZuweisung.
    ''' </summary>
    Private ReadOnly Property SelectedRKVIDs() As String()
        Get
            Dim joinedRKVIDS As New List(Of String)
            For Each Gbase As ISHGBase In m_SelectedElements
                joinedRKVIDS.Add(Gbase.RKVId)
            Next
            Return joinedRKVIDS.ToArray
        End Get
    End Property

    ''' <summary>
    ''' Builds a quoted, comma-separated list with single quotes doubled. Example: IDs A'B and C
    ''' give 'A''B','C' after TrimEnd removes the final comma. Only cmdRaumGrundRein uses it.
    ''' </summary>
    Private ReadOnly Property SQLRKVIDs() As String
        Get
            Dim joinedRKVIDS As String
            For Each Gbase As ISHGBase In m_SelectedElements
                joinedRKVIDS &= "'" & Gbase.RKVId.Replace("'", "''") & "',"
            Next
            joinedRKVIDS = joinedRKVIDS.TrimEnd(",")
            Return joinedRKVIDS
        End Get
    End Property

    ''' <summary>
    ''' The order matters. CheckDataSource sets m_datasource, CheckRights sets the policies that
    ''' FillVersCombo reads, and RegisterProvider must come before the first PublishAllInternal call
    ''' because it creates m_DataProvider.
    ''' </summary>
    Private Sub ZuweiRein_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        InitializeControlState()

        If CheckDataSource() Then

            CheckRights()

            FillVersCombo()

            ' Rights are read again after the version combo has been filled.
            CheckRights()

            FillReinKat()

            ' Creates the provider, or replaces one with the same name, before anything publishes
            ' through it.
            RegisterProvider()

            m_DataProvider.PublishAllInternal(VersionID, AllowRead, True, "")

            ' m_UID is set only when a user is logged in; otherwise it keeps -1.
            If Not LROOESecurityProvider.CurrentUser Is Nothing Then
                m_UID = LROOESecurityProvider.CurrentUser.ID
            End If

        End If

        ' Runs whatever CheckDataSource returned, so the policy fields and button states are set
        ' even when no data source exists.
        CheckRights()

        hlp.InitializeHelpNamespaceFromType(GetType(ZuweiRein))

        LoadHeader()

    End Sub

    ''' <summary>
    ''' Shows exactly one of the two hint labels and always hides panFL. The panel becomes visible
    ''' only once a valid selection arrives.
    ''' </summary>
    Private Function CheckDataSource() As Boolean
        If Not XMLProject.ActiveProject Is Nothing AndAlso Not XMLProject.ActiveProject.GetDataSource(My.Settings.DataSource) Is Nothing Then
            lblNoDataSource.Visible = False
            lblNotSelected.Visible = True
            panFL.Visible = False
            m_datasource = XMLProject.ActiveProject.GetDataSource(My.Settings.DataSource)
            Return True
        Else
            lblNoDataSource.Visible = True
            lblNotSelected.Visible = False
            panFL.Visible = False
            Return False
        End If
    End Function

    ''' <summary>
    ''' Sets link and button enabling from the plain category policy, then loads the four
    ''' project-dependent policies for the floors of the current plan. Without read rights the whole
    ''' control is disabled, but the policies are still loaded.
    ''' </summary>
    Private Sub CheckRights()
        Dim secpolRein As LROOESecurityPolicy = LROOESecurityProvider.GetInheritedSecPolicy(ReinCategory)
        ' A lower GroupLevel unlocks more. Firmen needs 400 or less, Kat needs 200 or less, and
        ' ReinBer needs only read rights. Example: level 300 enables Firmen and ReinBer but not
        ' Kat.
        If secpolRein.AllowRead Then
            lnklblFirmen.Enabled = secpolRein.GroupLevel <= 400
            lnklblReinBer.Enabled = secpolRein.AllowRead
            lnklblReinKat.Enabled = secpolRein.GroupLevel <= 200
            cmdFirmen.Enabled = secpolRein.GroupLevel <= 400
            cmdReinBer.Enabled = secpolRein.AllowRead
            cmdReinKat.Enabled = secpolRein.GroupLevel <= 200
        Else
            Me.Enabled = False
        End If

        ' Floor IDs come from rooms first, then from windows, and finally from an empty array, so
        ' the policy calls below never receive Nothing.
        Dim Floors() As String = ISH.BLL.Common.ObjectKeyProvider.GetFloorIds_FromROOMs_Arr() 'Etagen

        If Floors Is Nothing Then
            Floors = ISH.BLL.Common.ObjectKeyProvider.GetFloorIds_FromWINDOWs_Arr
        End If

        If Floors Is Nothing Then
            Floors = New String() {}
        End If

        ' The suffixes select separate policies: Bestand and Planung (used by AllowWrite and
        ' AllowRead) and Versionsverwaltung (version management).
        m_SecPolicy = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ReinCategory, Floors)
        m_SecPolicyBest = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ReinCategory & "_Bestand", Floors)
        m_SecPolicyPlan = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ReinCategory & "_Planung", Floors)
        m_SecPolicyVers = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ReinCategory & "_Versionsverwaltung", Floors)

        ' Versionsverwaltung
        cmdVersion.Enabled = (m_SecPolicyVers.AllowWrite Or m_SecPolicyPlan.AllowWrite)
        ' The GroupLevel is compared with ReinDocCat (100). Level 100 or lower shows the
        ' automatic-assignment button; 101 and above hide it.
        If m_SecPolicy.GroupLevel <= ReinDocCat Then
            cmdAutomZuw.Visible = True
        Else
            cmdAutomZuw.Visible = False
        End If


    End Sub

    ''' <summary>
    ''' Selects the first entry of every interval and duration combo so that they never start empty.
    ''' It then positions the hint labels once by calling the resize handler directly.
    ''' </summary>
    Private Sub InitializeControlState()
        Me.BackColor = Color.White
        ContainerFormMenu.Visible = False
        ContainerForm.Icon = System.Drawing.Icon.FromHandle(My.Resources.PlugInIcon.GetHicon)
        panFL.Dock = DockStyle.Fill
        cmbReininterv.SelectedIndex = 0
        cmbReinintervEinh.SelectedIndex = 0
        cmbNebenReininterv.SelectedIndex = 0
        cmbNebenReinintervEinh.SelectedIndex = 0
        cmbNebenReindauer.SelectedIndex = 0
        cmbNebenReindauerEinh.SelectedIndex = 0
        ZuweiRein_Resize(Me, New System.EventArgs)
    End Sub

    Private Sub ZuweiRein_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Centres each hint label horizontally in panMain and places it at half the height of
        ' panFL.
        lblNoDataSource.Location = New Point(panMain.Width / 2 - lblNoDataSource.Width / 2, panFL.Height / 2)
        lblNotSelected.Location = New Point(panMain.Width / 2 - lblNotSelected.Width / 2, panFL.Height / 2)
        lblZuwAm.Left = lblRoomCount.Left + 4
        lblZuwVon.Left = lblRoomCount.Left + 4
    End Sub

    ''' <summary>
    ''' Builds the header at runtime. The title depends on the plain category read right, and the
    ''' header's help and report events are wired to this control's handlers.
    ''' </summary>
    Private Sub LoadHeader()
        Dim ucHead As New ucHeader
        panTop.Controls.Add(ucHead)

        If LROOESecurityProvider.GetInheritedSecPolicy(ReinCategory).AllowRead Then
            ucHead.Title = My.Resources.strPlugInTitle
        Else
            ucHead.Title = My.Resources.strPlugInTitleNoRights
        End If

        AddHandler ucHead.HelpClicked, AddressOf cmdHelp_Click
        AddHandler ucHead.ReportClicked, AddressOf Reports_Click

        ucHead.Dock = DockStyle.Fill
    End Sub

    ''' <summary>
    ''' Registering under the provider's Name keeps only one entry per name in
    ''' PlugInManager.ElementsDataProviders, even across repeated loads.
    ''' </summary>
    Private Sub RegisterProvider()
        m_DataProvider = New Reinigungsmanagement.ReinDataProvider(PlugInManager, m_datasource)
        If PlugInManager.ElementsDataProviders.ContainsKey(m_DataProvider.Name) Then
            PlugInManager.ElementsDataProviders(m_DataProvider.Name) = m_DataProvider
        Else
            PlugInManager.ElementsDataProviders.Add(m_DataProvider.Name, m_DataProvider)
        End If
    End Sub

    ''' <summary>
    ''' Event OnSelectedGraphElementsChanged (Changes to selected (highlighted) elements
    ''' </summary>
    ''' <param name="Elements">All selected elements</param>
    ''' <remarks>
    ''' 1. Clear all input elements
    ''' 2. Pass all transferred elements to collection of selected elements
    ''' </remarks>
    Public Overrides Sub SelectedGraphElementsChanged(ByVal Elements As ISHHashArrayList)
        ' Cleared on every call, including when a management view is active, so no stale rows
        ' remain for CompareReinZuw.
        m_ReinZuwList.Clear()
        If Not m_VerwaltActive Then

            ' VersionID -1 (no version, or the placeholder row) keeps the input panel hidden, as
            ' does an empty selection.
            If VersionID > -1 AndAlso Not Elements Is Nothing AndAlso Elements.Count > 0 Then
                lblNotSelected.Visible = False
                panFL.Visible = True

                ' Any open base view belongs to the previous selection, so it is disposed before
                ' the new one is loaded.
                If Not m_GrundRein Is Nothing Then
                    m_GrundRein.Dispose()
                    m_GrundRein = Nothing
                End If

                Try
                    ' RKVID des ersten Elements pro-forma überprüfen
                    Dim RKVId As String = DirectCast(Elements(0), ISHGBase).RKVId
                    ' Only the first element's ID is checked against these patterns. If it does
                    ' not match, the whole block is skipped and the panel keeps the values it
                    ' showed before, but no room is left selected for the buttons to act on.
                    m_SelectedElements.Clear()
                    ' In Like, ? matches any single character and * matches any run of characters.
                    ' Both patterns need at least 10 characters with a hyphen at the seventh
                    ' position, which makes the Substring(0, 10) below safe. Example: ABCDEF-123X
                    ' gives the parent ABCDEF-123.
                    If RKVId Like "??????-???*" OrElse RKVId Like "P?????-???*" Then

                        Dim ParentRKVId As String = RKVId.Substring(0, 10)
                        m_datasource.OpenConnection()
                        cmbReinbereich.DisplayMember = "REINBER_BEZ"
                        cmbReinbereich.ValueMember = "REINBER_ID"
                        ' The Bereich list depends on the parent ID. It is rebound here before the
                        ' row loop below selects a reinber_id in it.
                        cmbReinbereich.DataSource = BLL.Reinigung.FMReinigungLayer.GetReinigungsBereiche(m_datasource, ParentRKVId)


                        ' Array mit selektierten Raum-RKVIDs füllen
                        For Each Gbase As ISHGBase In Elements
                            ' Elements without an RKVId are left out, so the write buttons never
                            ' act on them.
                            If Gbase.RKVId <> String.Empty Then
                                m_SelectedElements.Add(Gbase)
                            End If
                        Next

                        ' Every write control follows AllowWrite, which depends on whether the
                        ' selected version is Bestand.
                        cmdZuw.Enabled = AllowWrite
                        cmdZuwLoe.Enabled = AllowWrite
                        cmdRaumGrundRein.Enabled = AllowWrite
                        panFL.Enabled = AllowWrite

                        cmdBerZuw.Enabled = AllowWrite
                        cmdIntZuw.Enabled = AllowWrite
                        cmdNDauerZuw.Enabled = AllowWrite
                        cmdNIntBeschrZuw.Enabled = AllowWrite
                        cmdNIntZuw.Enabled = AllowWrite
                        cmdZuschlZuw.Enabled = AllowWrite


                        If AllowRead Then


                            ' The Gewerk ID comes from the first element only and is used for the
                            ' query on all selected IDs.
                            Dim GewerkID As Integer = GewerkIdFromRkvId(RKVId)

                            Dim tableReinZuw As System.Data.DataTable = BLL.Reinigung.FMReinigungLayer.GetReinigungZuweisung(m_datasource, SelectedRKVIDs, GewerkID, VersionID)

                            ' The provider receives every returned row before the UI is filled.
                            m_DataProvider.PublishData(tableReinZuw.Select)

                            If tableReinZuw.Rows.Count > 0 Then

                                ' Each row overwrites the same controls, so the controls end up
                                ' showing the last row. The header labels use row 0, and
                                ' CompareReinZuw flags any fields where the rows differ.
                                For Each RowReinigung As Data.DataRow In tableReinZuw.Rows

                                    cmbReinkat.SelectedValue = RowReinigung("reinkat_id")
                                    cmbReinbereich.SelectedValue = RowReinigung("reinber_id")
                                    cmbReinintervEinh.Text = RowReinigung("raum_rein_int_einheit").ToString
                                    cmbReininterv.Text = RowReinigung("raum_rein_int").ToString
                                    cmbNebenReinintervEinh.Text = RowReinigung("raum_rein_intn_einheit").ToString
                                    cmbNebenReininterv.Text = RowReinigung("raum_rein_intn").ToString
                                    cmbNebenReindauer.Text = RowReinigung("RAUM_REIN_INTN_DAUER").ToString
                                    cmbNebenReindauerEinh.Text = RowReinigung("RAUM_REIN_INTN_DAUEREINHEIT").ToString
                                    txtNebenReinBeschr.Text = RowReinigung("RAUM_REIN_INTN_BESCHREIBUNG").ToString
                                    txtZR_Zuschlag.Text = RowReinigung("RAUM_REIN_AUFSCHLAG").ToString
                                    ' A DBNull Verstellungsgrad shows as 1, whereas ClearFields
                                    ' resets the field to 0.
                                    If IsDBNull(RowReinigung("RAUM_REIN_VERSTELLUNGSGRAD")) Then
                                        Me.numVerstellungsgrad.Value = 1
                                    Else
                                        Me.numVerstellungsgrad.Value = CDec(RowReinigung("RAUM_REIN_VERSTELLUNGSGRAD"))
                                    End If
                                    ' The list is keyed by RKV_ID. A second row with the same
                                    ' RKV_ID throws here, and the Catch below blanks the fields
                                    ' and labels and reports the error.
                                    m_ReinZuwList.Add(RowReinigung("RKV_ID"), New BLL.Reinigung.ReinigungRow(RowReinigung))

                                Next

                                ' A REINKAT_ID above -1 counts as assigned. A row with -1 exists
                                ' but holds no category, so the check below also clears the fields
                                ' for it.
                                lblReinZuw.Text = IIf(tableReinZuw.Rows(0)("REINKAT_ID") > -1, ReinZuwJa, ReinZuwNein)
                                lblReinDat.Text = Format(tableReinZuw.Rows(0)("CHDAT"), ReinZuwDateFormat)
                                ' Appending "" turns DBNull into an empty string before the
                                ' comparison, so an empty user shows the marker instead.
                                lblReinUser.Text = IIf(tableReinZuw.Rows(0)("CHUSER") & "" = String.Empty, "**ND**", tableReinZuw.Rows(0)("CHUSER"))
                                ClearWarnings()
                                If tableReinZuw.Rows(0)("REINKAT_ID") = -1 Then
                                    ClearFields()
                                End If

                                ' The control values are already set, so CompareReinZuw only adds
                                ' warning icons. ClearWarnings above removed the icons of the
                                ' previous selection.
                                Me.CompareReinZuw(m_ReinZuwList)
                            Else
                                ClearWarnings()
                                ClearFields()
                                lblReinZuw.Text = ReinZuwNein
                                lblReinDat.Text = ReinZuwDateND
                                lblReinUser.Text = ReinZuwUserND
                            End If
                        Else
                            ClearWarnings()
                            ClearFields()
                            lblReinZuw.Text = "Keine Rechte zum Lesen!"
                            lblReinDat.Text = ""
                            lblReinUser.Text = ""
                            panFL.Enabled = False
                        End If

                        ' The connection opened for the Bereich query is closed here on success
                        ' and in the Catch on failure. If the pattern does not match, the
                        ' connection is never opened.
                        m_datasource.CloseConnection()
                    End If

                Catch ex As Exception
                    m_datasource.CloseConnection()
                    ClearWarnings()
                    ClearFields()
                    lblReinZuw.Text = ""
                    lblReinDat.Text = ""
                    lblReinUser.Text = ""
                    MsgBox("Fehler beim Lesen der Zuweisung!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Zuweisung...")
                End Try
            Else
                ' Also the path for version -1. Fields, warnings, the selection list and any base
                ' view are reset, so no button can write to elements that are no longer selected.
                ClearWarnings()
                ClearFields()
                panFL.Visible = False
                lblNotSelected.Visible = True
                ' Array mit selektierten Raum-RKVIDs leeren
                m_SelectedElements.Clear()

                If Not m_GrundRein Is Nothing Then
                    m_GrundRein.Dispose()
                    m_GrundRein = Nothing
                End If

            End If


        End If

        ' Runs on every path, including while a management view is active, so open reports always
        ' follow the current selection.
        Me.UpdateReportWindows()
    End Sub

    ''' <summary>
    ''' Füllt die Reinigungskategorien Combobox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillReinKat()
        ' Binds cmbReinkat to the category table. The connection is closed on both paths; on
        ' failure the combo keeps its previous binding.
        Try
            m_datasource.OpenConnection()

            Dim tableCat As Data.DataTable = BLL.Reinigung.FMReinigungLayer.GetReinCategories(m_datasource)

            cmbReinkat.DisplayMember = "NAME"
            cmbReinkat.ValueMember = "REINKAT_ID"
            cmbReinkat.DataSource = tableCat

            m_datasource.CloseConnection()
            
        Catch ex As Exception
            m_datasource.CloseConnection()
            MsgBox("Fehler beim Laden der Reinigungskategorien!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Reinigungskategorien...")
        End Try

    End Sub

    ''' <summary>
    ''' Füllt die Versionen-Combobox
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FillVersCombo()
        Try
            ' All selections made while rebinding below happen with events off. Both the success
            ' path and the Catch switch them back on.
            m_EnableEvents = False

            ' Liegenschaft IDs come from rooms, or from windows if rooms yield none. Only the
            ' first ID selects the versions.
            Dim LiegIds() As String = ISH.BLL.Common.ObjectKeyProvider.GetLiegIds_FromROOMs_Arr()
            If LiegIds Is Nothing Then
                LiegIds = ISH.BLL.Common.ObjectKeyProvider.GetLiegIds_FromWINDOWs_Arr
            End If

            Dim empty_tbl As Boolean = True

            If Not LiegIds Is Nothing AndAlso LiegIds.Length > 0 AndAlso LiegIds(0) <> String.Empty Then
                Dim tableVersionen As Data.DataTable = BLL.FMVersionLayer.GetVersionsByBerIdAndRKVId(m_datasource, 5, LiegIds(0), False)

                If tableVersionen IsNot Nothing AndAlso tableVersionen.Rows.Count > 0 Then

                    ' A computed column for the combo text. Example: NAME "V1" with Bestand True
                    ' shows "V1 (Bestand)"; with Bestand False it shows "V1".
                    tableVersionen.Columns.Add("Display", GetType(String), "NAME + iif(Bestand,' (Bestand)','')")

                    ' Clearing DataSource first lets ValueMember and DisplayMember be set before
                    ' the new table is bound.
                    Me.cmbVersion.DataSource = Nothing

                    cmbVersion.ValueMember = "ID"
                    cmbVersion.DisplayMember = "Display"
                    cmbVersion.DataSource = tableVersionen


                    ' Users who may read planning versions get the last saved version, or else a
                    ' Bestand version found by a separate query. Users without that right are
                    ' forced onto the first Bestand row, and the combo is disabled further down.
                    If m_SecPolicyPlan.AllowRead Then
                        Try
                            ' A saved version that is not in the list raises an error, which is
                            ' ignored. The empty Text check below then picks the fallback.
                            cmbVersion.SelectedValue = My.Settings.RVersion
                        Catch ex As Exception
                            'ignore error and set into version combobox last saved version
                        End Try

                        If cmbVersion.Text = String.Empty Then
                            Dim tbl As Data.DataTable = BLL.FMVersionLayer.ExitsBestandversionByRKVID(m_datasource, 5, LiegIds(0))
                            If tbl.Rows.Count > 0 Then
                                cmbVersion.SelectedValue = tbl.Rows(0)("id")
                            End If
                        End If

                    Else
                        'set mandatory bestand version
                        For Each versRow As Data.DataRow In tableVersionen.Rows
                            If (versRow("BESTAND") = True) Then
                                cmbVersion.SelectedValue = versRow("ID")
                                Exit For
                            End If
                        Next

                    End If

                    'after first combobox call we set the base version
                    If m_LoadBestandsVersionFirstLoad Then
                        ' On the first fill the Bestand version replaces the selection made above.
                        ' Later fills keep the saved or chosen version.
                        For Each versRow As Data.DataRow In tableVersionen.Rows
                            If (versRow("BESTAND") = True) Then
                                cmbVersion.SelectedValue = versRow("ID")
                                m_LoadBestandsVersionFirstLoad = False
                                Exit For
                            End If
                        Next
                    End If

                    ' Only users who may read planning versions can switch versions.
                    cmbVersion.Enabled = m_SecPolicyPlan.AllowRead

                    empty_tbl = False
                End If
            End If

            ' Reached when there are no Liegenschaft IDs or no versions. The one-row table with ID
            ' -1 keeps VersionID at -1, so the input panel stays hidden and the combo is disabled.
            If empty_tbl Then

                Dim tbl As New System.Data.DataTable("FM")
                tbl.Columns.Add("ID", GetType(Integer))
                tbl.Columns.Add("NAME", GetType(String))
                tbl.Columns.Add("BESTAND", GetType(Boolean))

                Dim row As System.Data.DataRow = tbl.NewRow
                row("ID") = -1
                row("NAME") = "keine Version vorhanden!"
                row("BESTAND") = False
                tbl.Rows.Add(row)

                Me.cmbVersion.DataSource = Nothing

                cmbVersion.ValueMember = "ID"
                cmbVersion.DisplayMember = "NAME"
                cmbVersion.DataSource = tbl

                cmbVersion.Enabled = False
            End If

            m_EnableEvents = True

        Catch ex As Exception
            m_EnableEvents = True
            MsgBox("Fehler beim Laden der Versionen!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Versionen...")
        End Try

    End Sub

    Private Sub CompareReinZuw(ByVal List As System.Collections.Generic.Dictionary(Of String, BLL.Reinigung.ReinigungRow))
        ' Copies the dictionary values into an array and uses the first value as the baseline.
        ' Each later row that differs in a field gets a warning icon on that field's control. It
        ' needs at least one entry; the only caller runs it after rows have been added.
        Dim Rows(List.Count - 1) As BLL.Reinigung.ReinigungRow

        List.Values.CopyTo(Rows, 0)

        Dim BaseRow As BLL.Reinigung.ReinigungRow = Rows(0)

        ' Icons are only set, never cleared here. One differing row is enough to flag a field, and
        ' further differences just set the same message again.
        For i As Integer = 1 To Rows.Length - 1
            With Rows(i)

                If .ReinBerId <> BaseRow.ReinBerId Then
                    warnPro.SetIconAlignment(cmbReinbereich, ErrorIconAlignment.MiddleLeft)
                    warnPro.SetError(cmbReinbereich, My.Resources.strDiffWarnReinZuw)
                End If

                If .ReinKatId <> BaseRow.ReinKatId Then
                    warnPro.SetIconAlignment(cmbReinkat, ErrorIconAlignment.MiddleLeft)
                    warnPro.SetError(cmbReinkat, My.Resources.strDiffWarnReinZuw)
                End If

                If .ReinInt <> BaseRow.ReinInt Then
                    warnPro.SetIconAlignment(cmbReininterv, ErrorIconAlignment.MiddleLeft)
                    warnPro.SetError(cmbReininterv, My.Resources.strDiffWarnReinZuw)
                End If

                If .ReinIntEin <> BaseRow.ReinIntEin Then
                    ' Unit combos place the icon on the right, while value fields use the left.
                    warnPro.SetIconAlignment(cmbReinintervEinh, ErrorIconAlignment.MiddleRight)
                    warnPro.SetError(cmbReinintervEinh, My.Resources.strDiffWarnReinZuw)
                End If

                If .ReinIntN <> BaseRow.ReinIntN Then
                    warnPro.SetIconAlignment(cmbNebenReininterv, ErrorIconAlignment.MiddleLeft)
                    warnPro.SetError(cmbNebenReininterv, My.Resources.strDiffWarnReinZuw)
                End If

                If .ReinIntNEin <> BaseRow.ReinIntNEin Then
                    warnPro.SetIconAlignment(cmbNebenReinintervEinh, ErrorIconAlignment.MiddleRight)
                    warnPro.SetError(cmbNebenReinintervEinh, My.Resources.strDiffWarnReinZuw)
                End If

                If .ReinDauerN <> BaseRow.ReinDauerN Then
                    warnPro.SetIconAlignment(cmbNebenReindauer, ErrorIconAlignment.MiddleLeft)
                    warnPro.SetError(cmbNebenReindauer, My.Resources.strDiffWarnReinZuw)
                End If

                If .ReinDauerNEin <> BaseRow.ReinDauerNEin Then
                    warnPro.SetIconAlignment(cmbNebenReindauerEinh, ErrorIconAlignment.MiddleRight)
                    warnPro.SetError(cmbNebenReindauerEinh, My.Resources.strDiffWarnReinZuw)
                End If

                If .Aufschalg <> BaseRow.Aufschalg Then
                    warnPro.SetIconAlignment(txtZR_Zuschlag, ErrorIconAlignment.MiddleLeft)
                    warnPro.SetError(txtZR_Zuschlag, My.Resources.strDiffWarnReinZuw)
                End If

                If .Verstellungsgrad <> BaseRow.Verstellungsgrad Then
                    warnPro.SetIconAlignment(numVerstellungsgrad, ErrorIconAlignment.MiddleLeft)
                    warnPro.SetError(numVerstellungsgrad, My.Resources.strDiffWarnReinZuw)
                End If

                If .NebenBeschreibung <> BaseRow.NebenBeschreibung Then
                    warnPro.SetIconAlignment(txtNebenReinBeschr, ErrorIconAlignment.MiddleLeft)
                    warnPro.SetError(txtNebenReinBeschr, My.Resources.strDiffWarnReinZuw)
                End If

            End With
        Next


    End Sub

    ''' <summary>
    ''' Clears only warnPro, the difference markers from CompareReinZuw. Input validation uses
    ''' errPro, which the assign buttons clear themselves.
    ''' </summary>
    Private Sub ClearWarnings()
        warnPro.SetError(cmbReinbereich, String.Empty)
        warnPro.SetError(cmbReinkat, String.Empty)
        warnPro.SetError(cmbReininterv, String.Empty)
        warnPro.SetError(cmbReinintervEinh, String.Empty)
        warnPro.SetError(cmbNebenReininterv, String.Empty)
        warnPro.SetError(cmbNebenReinintervEinh, String.Empty)
        warnPro.SetError(cmbNebenReindauer, String.Empty)
        warnPro.SetError(cmbNebenReindauerEinh, String.Empty)
        warnPro.SetError(txtZR_Zuschlag, String.Empty)
        warnPro.SetError(numVerstellungsgrad, String.Empty)
        warnPro.SetError(txtNebenReinBeschr, String.Empty)
    End Sub

    ''' <summary>
    ''' Deletes the row of every selected element for the current version. If one delete throws, the
    ''' loop stops there; elements already handled are not restored by this method.
    ''' </summary>
    Private Sub cmdZuwLoe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZuwLoe.Click

        Try
            For Each Gbase As ISHGBase In m_SelectedElements

                BLL.Reinigung.FMReinigungLayer.DeleteReinRow(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID, m_UID)

            Next

            MsgBox("Reinigungen wurden erfolgreich gelöscht!", MsgBoxStyle.Information, "Löschen...")
            ClearFields()
            ClearWarnings()
            lblReinZuw.Text = ReinZuwNein
            ' Republishes so that the provider reflects the deletions.
            m_DataProvider.PublishAllInternal(VersionID, AllowRead, True, "")

        Catch ex As Exception
            MsgBox("Fehler beim löschen der Zuweisungen!", MsgBoxStyle.Critical, "Löschen...")
            m_datasource.CloseConnection()
        End Try

    End Sub

    ''' <summary>
    ''' Checks all inputs before writing anything, marking every invalid field at once through
    ''' errPro. It then inserts or updates one full row for each selected element.
    ''' </summary>
    Private Sub cmdZuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZuw.Click

        Dim ErrExit As Boolean = False

        errPro.SetError(cmbReininterv, String.Empty)
        errPro.SetError(cmbNebenReininterv, String.Empty)
        errPro.SetError(cmbNebenReindauer, String.Empty)
        errPro.SetError(txtZR_Zuschlag, String.Empty)
        errPro.SetError(cmbReinkat, String.Empty)

        ' IsNumeric guards the CSng and CDbl conversions below against non-numeric text.
        If Not IsNumeric(cmbReininterv.Text) Then
            errPro.SetError(cmbReininterv, My.Resources.msgNumberErrPro)
            ErrExit = True
        End If

        If Not IsNumeric(cmbNebenReininterv.Text) Then
            errPro.SetError(cmbNebenReininterv, My.Resources.msgNumberErrPro)
            ErrExit = True
        End If

        If Not IsNumeric(cmbNebenReindauer.Text) Then
            errPro.SetError(cmbNebenReindauer, My.Resources.msgNumberErrPro)
            ErrExit = True
        End If

        If Not IsNumeric(txtZR_Zuschlag.Text) Then
            errPro.SetError(txtZR_Zuschlag, My.Resources.msgNumberErrPro)
            ErrExit = True
        End If
        ' SelectedIndex -1 means no category is chosen. ClearFields leaves the combo in this state
        ' by setting its value to -1.
        If cmbReinkat.SelectedIndex = -1 Then
            errPro.SetError(cmbReinkat, "Es muss eine Reinigungskategorie ausgewählt sein!")
            ErrExit = True
        End If


        ' A single invalid field stops the whole assignment; nothing is written.
        If ErrExit Then Exit Sub

        Try

            For Each Gbase As ISHGBase In m_SelectedElements
                ' GetRowID returns -1 when the element has no row for this version and Gewerk,
                ' which selects insert instead of update.
                Dim rowID As Integer = BLL.Reinigung.FMReinigungLayer.GetRowID(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID)
                If rowID = -1 Then  ' Da ist noch keine Reinigung zugewiesen
                    BLL.Reinigung.FMReinigungLayer.InsertReinRow(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID, _
                                  CInt(cmbReinkat.SelectedValue), _
                                  CSng(cmbReininterv.Text), _
                                  cmbReinintervEinh.Text, _
                                  cmbNebenReininterv.Text, _
                                  cmbNebenReinintervEinh.Text, _
                                  CSng(cmbNebenReindauer.Text), _
                                  cmbNebenReindauerEinh.Text, _
                                  txtNebenReinBeschr.Text, _
                                  CDbl(txtZR_Zuschlag.Text), _
                                  Convert.ToInt32(numVerstellungsgrad.Value), _
                                  cmbReinbereich.SelectedValue, _
                                  m_UID)
                Else
                    BLL.Reinigung.FMReinigungLayer.UpdateReinRow(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID, _
                                  CInt(cmbReinkat.SelectedValue), _
                                  CSng(cmbReininterv.Text), _
                                  cmbReinintervEinh.Text, _
                                  cmbNebenReininterv.Text, _
                                  cmbNebenReinintervEinh.Text, _
                                  CSng(cmbNebenReindauer.Text), _
                                  cmbNebenReindauerEinh.Text, _
                                  txtNebenReinBeschr.Text, _
                                  CDbl(txtZR_Zuschlag.Text), _
                                  Convert.ToInt32(numVerstellungsgrad.Value), _
                                  cmbReinbereich.SelectedValue, m_UID, rowID)
                End If
            Next

            MsgBox("Reinigungen wurden erfolgreich zugewiesen!", MsgBoxStyle.Information, "Zuweisen...")
            ClearWarnings()
            ' Republishes and sets the header labels to assigned, now, and the current user,
            ' without reloading the rows from the database.
            AfterZuw()

        Catch ex As Exception
            MsgBox("Fehler bei der Zuweisung!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Zuweisen...")
        End Try
    End Sub

    ''' <summary>
    ''' Checks the ID for "-F" before "-T", so an ID containing both gives 46. Example: X-T1 gives
    ''' 47, X-F2 gives 46, and X-R3 gives 49.
    ''' </summary>
    Private Function GewerkIdFromRkvId(ByVal rkvId As String) As Integer
        If rkvId.Contains("-F") Then
            Return 46 'FLA
        ElseIf rkvId.Contains("-T") Then
            Return 47 'T
        Else
            Return 49 'F
        End If
    End Function

    ''' <summary>
    ''' The labels show local time and the user name from GetUserName rather than values read back
    ''' from the database.
    ''' </summary>
    Private Sub AfterZuw()
        m_DataProvider.PublishAllInternal(VersionID, AllowRead, True, "")

        lblReinZuw.Text = ReinZuwJa
        lblReinDat.Text = Format(Now(), ReinZuwDateFormat)
        lblReinUser.Text = GetUserName()
    End Sub

    Private Sub CheckFields()

    End Sub

    ''' <summary>
    ''' Resets the controls to their first entries and no selection. An exception stops the
    ''' remaining resets silently, so later fields keep their values.
    ''' </summary>
    Private Sub ClearFields()
        Try
            cmbReininterv.SelectedIndex = 0
            cmbReinintervEinh.SelectedIndex = 0
            cmbNebenReininterv.SelectedIndex = 0
            cmbNebenReinintervEinh.SelectedIndex = 0
            cmbNebenReindauer.SelectedIndex = 0
            cmbNebenReindauerEinh.SelectedIndex = 0
            txtNebenReinBeschr.Text = ""
            ' The integer 0 is converted to the text "0", which passes the IsNumeric check in the
            ' assign buttons.
            txtZR_Zuschlag.Text = 0
            cmbReinkat.SelectedValue = -1
            cmbReinbereich.SelectedValue = -1
            Me.numVerstellungsgrad.Value = 0
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes a domain prefix. Mid is 1-based and IndexOf is 0-based, so +2 starts just after the
    ''' backslash. Example: DOMAIN\name has the backslash at index 6, Mid starts at 8, and the
    ''' result is "name". It needs a current user.
    ''' </summary>
    Private Function GetUserName() As String
        Dim tmpUser As String
        tmpUser = LROOESecurityProvider.CurrentUser.Name
        If tmpUser.Contains("\") Then
            GetUserName = Mid(tmpUser, tmpUser.IndexOf("\") + 2)
        Else
            GetUserName = tmpUser
        End If
    End Function

    ''' <summary>
    ''' Opens the version administration for the first Liegenschaft ID, with rights from the Planung
    ''' and Versionsverwaltung policies. Afterwards it refills the combo and reloads the selection,
    ''' because versions may have been added or removed.
    ''' </summary>
    Private Sub cmdVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVersion.Click

        Dim LiegIds() As String = ISH.BLL.Common.ObjectKeyProvider.GetLiegIds_FromROOMs_Arr()
        If LiegIds Is Nothing Then
            LiegIds = ISH.BLL.Common.ObjectKeyProvider.GetLiegIds_FromWINDOWs_Arr
        End If

        If Not LiegIds Is Nothing AndAlso LiegIds.Length > 0 AndAlso LiegIds(0) <> String.Empty Then
            Dim fVers As New BLL.FVersionAdmin(m_datasource, 5, LiegIds(0), LROOESecurityProvider.CurrentUser.ID, New Integer() {5})
            With DirectCast(fVers.VersionAdmin, BLL.IFMVersionView)
                .AllowNew = (m_SecPolicyPlan.AllowWrite Or m_SecPolicyVers.AllowWrite)
                .AllowDelete = (m_SecPolicyPlan.AllowWrite Or m_SecPolicyVers.AllowWrite)
                .AllowCopy = (m_SecPolicyPlan.AllowWrite Or m_SecPolicyVers.AllowWrite)
                ' Only the Versionsverwaltung write right allows marking a version as Bestand. The
                ' other actions also accept the Planung write right.
                .AllowBestand = (m_SecPolicyVers.AllowWrite)
                .AllowEdit = (m_SecPolicyPlan.AllowWrite Or m_SecPolicyVers.AllowWrite)
                .BerIdSelectable = True
                .RKVIdSelectable = False
            End With

            fVers.ShowDialog(Me)
            fVers.Dispose()
            ' FillVersCombo runs with events off, so the selection is reloaded explicitly below.
            FillVersCombo()

            If Not XMLDocument.XMLDoc.CurrentXMLDoc Is Nothing AndAlso Not XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc Is Nothing Then
                SelectedGraphElementsChanged(XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects)
            End If
        Else
            MsgBox("Keine Liegenschaftsdaten im aktuellen Plan gefunden! Versionsverwaltung kann nicht angezeigt werden!", MsgBoxStyle.Exclamation, "Versionen...")
        End If
    End Sub

    ''' <summary>
    ''' Ignored while FillVersCombo rebinds. Otherwise it saves the chosen version as the default
    ''' for the next fill, republishes, refreshes the view and reloads the current selection under
    ''' the new version.
    ''' </summary>
    Private Sub cmbVersion_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVersion.SelectedValueChanged

        If m_EnableEvents Then

            My.Settings.RVersion = VersionID

            m_DataProvider.PublishAllInternal(VersionID, AllowRead, True, "")
            PlugInManager.RefreshDWFView()

            ' CurrentXMLDoc itself is used without a Nothing check here; only the graph document
            ' and its selection are checked.
            If Not XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc Is Nothing AndAlso _
               Not XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects Is Nothing AndAlso _
               XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects.Count > 0 Then
                SelectedGraphElementsChanged(XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects)
            End If
        End If

    End Sub

#Region "Verwaltung"

    ''' <summary>
    ''' CheckOpenVerw may close the active view. If the user keeps it, m_VerwaltActive stays True
    ''' and no new view opens.
    ''' </summary>
    Private Sub lnklblFirmen_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblFirmen.LinkClicked
        CheckOpenVerw()

        If Not m_VerwaltActive Then
            ' Aktivieren der Verwaltung
            m_VerwaltActive = True
            ' The view replaces the input panel inside panMain. Its Closing event returns control
            ' through ucVerClosing.
            m_ucVer_Firmen = New ucVer_Firmen(m_datasource, PlugInManager)
            panFL.Visible = False
            lblNotSelected.Visible = False
            panMain.Controls.Add(m_ucVer_Firmen)
            m_ucVer_Firmen.Dock = DockStyle.Fill
            m_CurrentucVer = m_ucVer_Firmen
            AddHandler m_ucVer_Firmen.Closing, AddressOf Me.ucVerClosing
        End If

    End Sub

    Private Sub cmdFirmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFirmen.Click
        ' The button reuses the link handler and passes Nothing as event arguments, which the
        ' handler does not read.
        lnklblFirmen_LinkClicked(sender, Nothing)
    End Sub

    Private Sub lnklblReinBer_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblReinBer.LinkClicked
        CheckOpenVerw()

        If Not m_VerwaltActive Then
            ' Aktivieren der Verwaltung
            m_VerwaltActive = True
            ' The two empty strings are passed as they stand to the ReinBer management view.
            m_ucVer_ReinBer = New ucVer_ReinBer(m_datasource, PlugInManager, "", "")
            panFL.Visible = False
            lblNotSelected.Visible = False
            panMain.Controls.Add(m_ucVer_ReinBer)
            m_ucVer_ReinBer.Dock = DockStyle.Fill
            m_CurrentucVer = m_ucVer_ReinBer
            AddHandler m_ucVer_ReinBer.Closing, AddressOf Me.ucVerClosing
        End If
    End Sub

    Private Sub cmdReinBer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReinBer.Click
        lnklblReinBer_LinkClicked(sender, Nothing)
    End Sub

    Private Sub lnklblReinKat_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnklblReinKat.LinkClicked
        CheckOpenVerw()

        If Not m_VerwaltActive Then
            ' Aktivieren der Verwaltung
            m_VerwaltActive = True
            m_ucVer_Kat = New ucVer_Kat(m_datasource, PlugInManager)
            panFL.Visible = False
            lblNotSelected.Visible = False
            panMain.Controls.Add(m_ucVer_Kat)
            m_ucVer_Kat.Dock = DockStyle.Fill
            m_CurrentucVer = m_ucVer_Kat
            AddHandler m_ucVer_Kat.Closing, AddressOf Me.ucVerClosing
        End If
    End Sub

    Private Sub cmdReinKat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdReinKat.Click
        lnklblReinKat_LinkClicked(sender, Nothing)
    End Sub

    ''' <summary>
    ''' Closes the active management view so another can open. With unsaved changes the user is
    ''' asked first; answering No leaves the view and m_VerwaltActive unchanged.
    ''' </summary>
    Private Sub CheckOpenVerw()
        If m_VerwaltActive Then
            If DirectCast(m_CurrentucVer, IDataChanged).DataChanged Then
                If MsgBox("Achtung ein anderer Verwaltungteil ist geöffnet! Beim wechseln könnten Daten verloren gehen." & vbCrLf & _
                           "Wollen Sie wirklich wechseln?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Wechseln...") = MsgBoxResult.Yes Then
                    m_CurrentucVer.Dispose()
                    m_CurrentucVer = Nothing
                    m_VerwaltActive = False
                End If
            Else
                m_CurrentucVer.Dispose()
                m_CurrentucVer = Nothing
                m_VerwaltActive = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shared Closing handler for the management views and the base view. It disposes the sender,
    ''' reloads the categories and reloads the current selection.
    ''' </summary>
    Private Sub ucVerClosing(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Deaktivieren der Verwaltung

        Try
            DirectCast(sender, UserControl).Dispose()
            ' Only the Firmen field is cleared here; the other view fields keep their disposed
            ' instances until they are reassigned.
            m_ucVer_Firmen = Nothing
            m_VerwaltActive = False

            ' Reloaded so that cmbReinkat reflects the categories as they stand after the view
            ' closes.
            FillReinKat()
            ' Anzeigen der Elemente wieder reaktivieren
            If Not XMLDocument.XMLDoc.CurrentXMLDoc Is Nothing Then
                SelectedGraphElementsChanged(XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects)
            End If
        Catch ex As Exception
            ' keine Fehlerbehandlung
        End Try

        ' Repeated after the Try so that the flag is cleared even when reloading throws.
        m_VerwaltActive = False

    End Sub

    ''' <summary>
    ''' Passes the quoted ID list of the current selection to the base view. Unlike the management
    ''' views, this does not set m_VerwaltActive.
    ''' </summary>
    Private Sub cmdRaumGrundRein_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRaumGrundRein.Click
        m_GrundRein = New ZuweiGrundRein(m_datasource, SQLRKVIDs)

        panFL.Visible = False
        lblNotSelected.Visible = False
        panMain.Controls.Add(m_GrundRein)
        m_GrundRein.Dock = DockStyle.Fill
        ' Closing uses ucVerClosing, which also reloads categories and the selection.
        AddHandler m_GrundRein.Closing, AddressOf Me.ucVerClosing

    End Sub

    Private Sub ZuweiGrundReinClosing(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Deaktivieren der Verwaltung

        Try
            DirectCast(sender, UserControl).Dispose()
            m_GrundRein = Nothing

            ' Anzeigen der Elemente wieder reaktivieren
            If Not XMLDocument.XMLDoc.CurrentXMLDoc Is Nothing Then
                SelectedGraphElementsChanged(XMLDocument.XMLDoc.CurrentXMLDoc.GraphDoc.SelectedObjects)
            End If

        Catch ex As Exception
            ' keine Fehlerbehandlung
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Rights are read before the version combo is filled, because FillVersCombo reads
    ''' m_SecPolicyPlan. Without a data source there are no versions to fill and no provider.
    ''' </summary>
    Public Overrides Sub XMLDocChanged(ByVal CurrXMLDoc As XMLStructure.XMLDocument.XMLDoc)
        CheckRights()

        If Not m_datasource Is Nothing Then
            FillVersCombo()

            m_DataProvider.PublishAllInternal(VersionID, AllowRead, True, "")
        End If

        ' Report windows get the selection of the new document.
        UpdateReportWindows()
        ' Resets the shared Liegenschaft cache so that GetCurrentLiegId reads it from the new
        ' document.
        m_CurrentLieg = String.Empty
    End Sub

#Region "Reports"

    ''' <summary>
    ''' Opens a report window for the floors and selected RKVIds, passes the version and paths as
    ''' SQL parameters, and tracks the window in m_ReportWindows for arranging and updates. Any
    ''' failure shows a message and no window.
    ''' </summary>
    Private Sub Reports_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        Try
            ' The floor IN list is split at commas, so each entry keeps whatever quoting the
            ' provider's SQL string uses.
            Dim selectedRooms() As String = ISH.BLL.Common.ObjectKeyProvider.GetFloorIds_FromROOMs_SQLIn().Split(",")
            Dim selectedRKVIDs As String = ISH.BLL.Common.ObjectKeyProvider.GetRKVIds_FromCurrentSel_SQLIn("NETTOFLAECHE")

            Dim ReportsPath As String = PlugInLib.PlugInManager.ReportsPath
            Dim Report As New FReports(ReportsPath, "REIN", selectedRooms, m_datasource.Connection, selectedRKVIDs, LROOESecurityProvider.CurrentUser.Name, ReportWindowStyle.FrameView, EnumReportAusgabe.Standard)

            Report.SQLParameters.Add("@selectedrkvids", selectedRKVIDs)
            Report.SQLParameters.Add("@rversid", VersionID)
            Report.SQLParameters.Add("@TempPfad", PlugInLib.PlugInManager.AppDataPath)
            ' The first floor entry must have at least 6 characters. A shorter one throws, and the
            ' Catch reports that no report opens.
            Report.SQLParameters.Add("@liegExcelId", selectedRooms(0).ToString.Substring(0, 6))

            ' The form raises these events; the handlers below act on all tracked windows.
            AddHandler Report.FormClosing, AddressOf Me.ReportFormClosing

            AddHandler Report.ArrangeReportWindows, AddressOf Me.ArrangeReportWindows
            AddHandler Report.MinimizeReportWindows, AddressOf Me.MinimizeWindows
            AddHandler Report.RestoreReportWindows, AddressOf Me.RestoreWindows

            ' Keyed by the report's ID, which ReportFormClosing uses to remove it.
            m_ReportWindows.Add(Report.ID, Report)
            Report.StartPosition = FormStartPosition.CenterScreen

            Report.Show()

        Catch ex As Exception
            MsgBox("Fehler beim Öffnen des Berichts!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Berichte...")
        End Try

    End Sub

    ''' <summary>
    ''' Removes a closing report from the dictionary unless its Tag is "IGNORE".
    ''' CloseAllReportWindows sets that tag so entries are not removed while it is enumerating the
    ''' dictionary, which would make the For Each throw.
    ''' </summary>
    Private Sub ReportFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        Try
            Dim fActive As FReports = DirectCast(sender, FReports)
            Dim id As Guid = fActive.ID
            If m_ReportWindows.ContainsKey(id) Then
                If fActive.Tag <> "IGNORE" Then
                    m_ReportWindows.Remove(id)
                End If
            End If
        Catch ex As Exception
            ' keine Fehlerbehandlung
        End Try
    End Sub

    ''' <summary>
    ''' Each window is tagged, closed and disposed, and the dictionary is cleared once after the
    ''' loop.
    ''' </summary>
    Private Sub CloseAllReportWindows()
        Try
            For Each f As FReports In m_ReportWindows.Values
                f.Tag = "IGNORE"
                f.Close()
                f.Dispose()
            Next

            m_ReportWindows.Clear()
        Catch ex As Exception
            ' keine Fehlerbehandlung
        End Try
    End Sub

    ''' <summary>
    ''' Pushes the current floor list and selected IDs to every open report, so reports follow
    ''' selection and document changes.
    ''' </summary>
    Private Sub UpdateReportWindows()
        Dim objectList() As String = ISH.BLL.Common.ObjectKeyProvider.GetFloorIds_FromROOMs_SQLIn().Split(",")
        Dim selected As String = ISH.BLL.Common.ObjectKeyProvider.GetRKVIds_FromCurrentSel_SQLIn("NETTOFLAECHE")

        For Each f As FReports In m_ReportWindows.Values
            f.SelectedObjects = selected
            f.ObjectList = objectList
        Next
    End Sub

    ''' <summary>
    ''' Places the windows side by side across the working area of the sender's screen. Example:
    ''' width 1920 with 3 windows gives 640 pixels each, at x positions 0, 640 and 1280. CInt rounds
    ''' uneven quotients, so 1000 / 3 gives 333.
    ''' </summary>
    Private Sub ArrangeReportWindows(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim scr As Screen = Screen.FromHandle(DirectCast(sender, FReports).Handle)
        Dim deltaX As Integer = CInt(scr.WorkingArea.Width / m_ReportWindows.Count)
        Dim deltaXCounter As Integer = 0
        For Each f As Form In m_ReportWindows.Values
            f.WindowState = FormWindowState.Normal
            f.Location = New System.Drawing.Point(deltaX * deltaXCounter, 0)
            f.Size = New System.Drawing.Size(deltaX, scr.WorkingArea.Height)
            deltaXCounter += 1
        Next
    End Sub

    ''' <summary>
    ''' Minimises every tracked report window together.
    ''' </summary>
    Private Sub MinimizeWindows(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each f As Form In m_ReportWindows.Values
            f.WindowState = FormWindowState.Minimized
        Next
    End Sub

    ''' <summary>
    ''' Restores every tracked report window together.
    ''' </summary>
    Private Sub RestoreWindows(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each f As Form In m_ReportWindows.Values
            f.WindowState = FormWindowState.Normal
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Reads four document server settings, each with a default value for when the property service
    ''' has none.
    ''' </summary>
    Public Shared Sub SetDocServerProperties(ByVal DocForm As LROOE.FDoc)
        DocForm.DocServerPath = PropertyService.Get(Of String)("RKVView.Documents.DocServerPath", "L:\RKVView_Dokumente")
        DocForm.DocServerVerifyPath = PropertyService.Get(Of String)("RKVView.Documents.DocServerVerifyPath", "L:\RKVView_Dokumente\Verify")
        DocForm.DocServerTimeOut = PropertyService.Get(Of Integer)("RKVView.Documents.Timeout", 120)
        DocForm.DocServerUse = PropertyService.Get(Of Boolean)("RKVView.Documents.UseDocServer", True)
    End Sub

    ''' <summary>
    ''' Returns the cached Liegenschaft ID, reading the first room-based ID only while the cache is
    ''' empty. If none is found it returns empty and tries again on the next call.
    ''' </summary>
    Public Shared Function GetCurrentLiegId() As String
        If m_CurrentLieg = String.Empty Then
            Dim LiegIDs() As String = ISH.BLL.Common.ObjectKeyProvider.GetLiegIds_FromROOMs_Arr
            If Not LiegIDs Is Nothing AndAlso LiegIDs.Length > 0 Then
                m_CurrentLieg = LiegIDs(0)
            End If
        End If
        Return m_CurrentLieg
    End Function

    ''' <summary>
    ''' Opens this plug-in's topic in the compiled help file.
    ''' </summary>
    Private Sub cmdHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        PlugInLib.PlugInManager.ShowHelp(Me, "ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#ReinUeberschrift")
    End Sub

#Region "Zuweisen"

    ''' <summary>
    ''' The single-field buttons below update only existing rows, using SaveRein's optional
    ''' positions as this file fills them: 7 category, 8–9 interval and unit, 10–11 Neben interval
    ''' and unit, 12–13 Neben duration and unit, 14 description, 15 Zuschlag, 16 Bereich, and 17
    ''' Verstellungsgrad. A new argument must keep this positional order.
    ''' </summary>
    Private Sub cmdKatZuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdKatZuw.Click
        Try
            Dim RowsNotFound As Boolean = False
            For Each Gbase As ISHGBase In m_SelectedElements
                Dim rowID As Integer = BLL.Reinigung.FMReinigungLayer.GetRowID(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID)
                ' Elements without a row are skipped and reported together, because only cmdZuw
                ' creates rows.
                If rowID >= 0 Then
                    BLL.Reinigung.FMReinigungLayer.SaveRein(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID, m_UID, rowID, cmbReinkat.SelectedValue)
                Else
                    RowsNotFound = True
                End If
            Next
            ' The success and partial messages both lead to the warning reset and AfterZuw, so the
            ' header shows assigned even when some elements were skipped.
            If RowsNotFound = False Then
                MsgBox("Reinigungskategorie wurde erfolgreich zugewiesen!", MsgBoxStyle.Information, "Zuweisen...")
            Else
                MsgBox("Einige Element konnten nicht zugewiesen werden, da noch keine Grundzuweisung vorhanden ist.", MsgBoxStyle.Exclamation, "Zuweisen...")
            End If
            warnPro.SetError(cmbReinkat, String.Empty)

            ' Republishes so that the provider reflects the new category.
            AfterZuw()
        Catch ex As Exception
            MsgBox("Fehler bei der Zuweisung!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Zuweisen...")
        End Try
    End Sub

    Private Sub cmdBerZuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBerZuw.Click
        Try
            Dim RowsNotFound As Boolean = False
            For Each Gbase As ISHGBase In m_SelectedElements
                Dim rowID As Integer = BLL.Reinigung.FMReinigungLayer.GetRowID(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID)
                If rowID >= 0 Then
                    ' The Bereich goes in position 16; positions 7 to 15 are left to SaveRein's
                    ' defaults.
                    BLL.Reinigung.FMReinigungLayer.SaveRein(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID, m_UID, rowID, , , , , , , , , , cmbReinbereich.SelectedValue)
                Else
                    RowsNotFound = True
                End If
            Next

            If RowsNotFound = False Then
                MsgBox("Reinigungsbereich wurde erfolgreich zugewiesen!", MsgBoxStyle.Information, "Zuweisen...")
            Else
                MsgBox("Einige Element konnten nicht zugewiesen werden, da noch keine Grundzuweisung vorhanden ist.", MsgBoxStyle.Exclamation, "Zuweisen...")
            End If
            warnPro.SetError(cmbReinbereich, String.Empty)

            AfterZuw()
        Catch ex As Exception
            MsgBox("Fehler bei der Zuweisung!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Zuweisen...")
        End Try
    End Sub

    Private Sub cmdIntZuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdIntZuw.Click

        Dim ErrExit As Boolean = False
        errPro.SetError(cmbReininterv, String.Empty)

        Dim RowsNotFound As Boolean = False

        ' Only the interval value is validated; the unit is passed as text.
        If Not IsNumeric(cmbReininterv.Text) Then
            errPro.SetError(cmbReininterv, My.Resources.msgNumberErrPro)
            ErrExit = True
        End If

        If Not ErrExit Then

            Try
                For Each Gbase As ISHGBase In m_SelectedElements
                    Dim rowID As Integer = BLL.Reinigung.FMReinigungLayer.GetRowID(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID)
                    If rowID >= 0 Then
                        ' Interval and unit are written together and passed as text, not converted
                        ' here.
                        BLL.Reinigung.FMReinigungLayer.SaveRein(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID, m_UID, rowID, , cmbReininterv.Text, cmbReinintervEinh.Text)
                    Else
                        RowsNotFound = True
                    End If
                Next

                If RowsNotFound = False Then
                    MsgBox("Reinigungsintervall wurde erfolgreich zugewiesen!", MsgBoxStyle.Information, "Zuweisen...")
                Else
                    MsgBox("Einige Element konnten nicht zugewiesen werden, da noch keine Grundzuweisung vorhanden ist.", MsgBoxStyle.Exclamation, "Zuweisen...")
                End If
                warnPro.SetError(cmbReininterv, String.Empty)
                warnPro.SetError(cmbReinintervEinh, String.Empty)

                AfterZuw()
            Catch ex As Exception
                MsgBox("Fehler bei der Zuweisung!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Zuweisen...")
            End Try
        End If
    End Sub

    Private Sub cmdNIntZuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNIntZuw.Click
        Dim ErrExit As Boolean = False
        errPro.SetError(cmbNebenReininterv, String.Empty)

        Dim RowsNotFound As Boolean = False

        If Not IsNumeric(cmbNebenReininterv.Text) Then
            errPro.SetError(cmbNebenReininterv, My.Resources.msgNumberErrPro)
            ErrExit = True
        End If

        If Not ErrExit Then

            Try
                For Each Gbase As ISHGBase In m_SelectedElements
                    Dim rowID As Integer = BLL.Reinigung.FMReinigungLayer.GetRowID(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID)
                    If rowID >= 0 Then
                        ' Positions 10 and 11 carry the Neben interval and its unit.
                        BLL.Reinigung.FMReinigungLayer.SaveRein(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID, m_UID, rowID, , , , cmbNebenReininterv.Text, cmbNebenReinintervEinh.Text)
                    Else
                        RowsNotFound = True
                    End If
                Next

                If RowsNotFound = False Then
                    MsgBox("Nebenreinigungsintervall wurde erfolgreich zugewiesen!", MsgBoxStyle.Information, "Zuweisen...")
                Else
                    MsgBox("Einige Element konnten nicht zugewiesen werden, da noch keine Grundzuweisung vorhanden ist.", MsgBoxStyle.Exclamation, "Zuweisen...")
                End If
                warnPro.SetError(cmbNebenReininterv, String.Empty)
                warnPro.SetError(cmbNebenReinintervEinh, String.Empty)

                AfterZuw()
            Catch ex As Exception
                MsgBox("Fehler bei der Zuweisung!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Zuweisen...")
            End Try
        End If
    End Sub

    Private Sub cmdNDauerZuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNDauerZuw.Click
        Dim ErrExit As Boolean = False
        errPro.SetError(cmbNebenReindauer, String.Empty)

        Dim RowsNotFound As Boolean = False

        ' Only the duration value is validated; its unit is passed as text.
        If Not IsNumeric(cmbNebenReindauer.Text) Then
            errPro.SetError(cmbNebenReindauer, My.Resources.msgNumberErrPro)
            ErrExit = True
        End If

        If Not ErrExit Then

            Try
                For Each Gbase As ISHGBase In m_SelectedElements
                    Dim rowID As Integer = BLL.Reinigung.FMReinigungLayer.GetRowID(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID)
                    If rowID >= 0 Then
                        ' Positions 12 and 13 carry the Neben duration and its unit.
                        BLL.Reinigung.FMReinigungLayer.SaveRein(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID, m_UID, rowID, , , , , , cmbNebenReindauer.Text, cmbNebenReindauerEinh.Text)
                    Else
                        RowsNotFound = True
                    End If
                Next

                If RowsNotFound = False Then
                    MsgBox("Nebenreinigungsdauer wurde erfolgreich zugewiesen!", MsgBoxStyle.Information, "Zuweisen...")
                Else
                    MsgBox("Einige Element konnten nicht zugewiesen werden, da noch keine Grundzuweisung vorhanden ist.", MsgBoxStyle.Exclamation, "Zuweisen...")
                End If
                warnPro.SetError(cmbNebenReindauer, String.Empty)
                warnPro.SetError(cmbNebenReindauerEinh, String.Empty)
                AfterZuw()
            Catch ex As Exception
                MsgBox("Fehler bei der Zuweisung!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Zuweisen...")
            End Try
        End If
    End Sub

    Private Sub cmdNIntBeschrZuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNIntBeschrZuw.Click
        Try
            Dim RowsNotFound As Boolean = False
            For Each Gbase As ISHGBase In m_SelectedElements
                Dim rowID As Integer = BLL.Reinigung.FMReinigungLayer.GetRowID(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID)
                If rowID >= 0 Then
                    ' The description is written without validation, so an empty text is saved as
                    ' well.
                    BLL.Reinigung.FMReinigungLayer.SaveRein(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID, m_UID, rowID, , , , , , , , txtNebenReinBeschr.Text)
                Else
                    RowsNotFound = True
                End If
            Next

            If RowsNotFound = False Then
                MsgBox("Nebenreinigungsbeschreibung wurde erfolgreich zugewiesen!", MsgBoxStyle.Information, "Zuweisen...")
            Else
                MsgBox("Einige Element konnten nicht zugewiesen werden, da noch keine Grundzuweisung vorhanden ist.", MsgBoxStyle.Exclamation, "Zuweisen...")
            End If
            warnPro.SetError(txtNebenReinBeschr, String.Empty)

            AfterZuw()
        Catch ex As Exception
            MsgBox("Fehler bei der Zuweisung!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Zuweisen...")
        End Try
    End Sub

    Private Sub cmdZuschlZuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZuschlZuw.Click

        Dim ErrExit As Boolean = False
        errPro.SetError(txtZR_Zuschlag, String.Empty)

        Dim RowsNotFound As Boolean = False

        If Not IsNumeric(txtZR_Zuschlag.Text) Then
            errPro.SetError(txtZR_Zuschlag, My.Resources.msgNumberErrPro)
            ErrExit = True
        End If

        If Not ErrExit Then

            Try
                For Each Gbase As ISHGBase In m_SelectedElements
                    Dim rowID As Integer = BLL.Reinigung.FMReinigungLayer.GetRowID(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID)
                    If rowID >= 0 Then
                        ' Position 15 carries the Zuschlag as text after the numeric check.
                        BLL.Reinigung.FMReinigungLayer.SaveRein(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID, m_UID, rowID, , , , , , , , , txtZR_Zuschlag.Text)
                    Else
                        RowsNotFound = True
                    End If
                Next

                If RowsNotFound = False Then
                    MsgBox("Der Zuschlag wurde erfolgreich zugewiesen!", MsgBoxStyle.Information, "Zuweisen...")
                Else
                    MsgBox("Einige Element konnten nicht zugewiesen werden, da noch keine Grundzuweisung vorhanden ist.", MsgBoxStyle.Exclamation, "Zuweisen...")
                End If
                warnPro.SetError(txtZR_Zuschlag, String.Empty)
                AfterZuw()
            Catch ex As Exception
                MsgBox("Fehler bei der Zuweisung!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Zuweisen...")
            End Try
        End If
    End Sub

    Private Sub cmdVerstellungZuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdVerstellungZuw.Click
        Dim ErrExit As Boolean = False
        errPro.SetError(Me.numVerstellungsgrad, String.Empty)

        Dim RowsNotFound As Boolean = False

        If Not IsNumeric(Me.numVerstellungsgrad.Value) Then
            errPro.SetError(Me.numVerstellungsgrad, My.Resources.msgNumberErrPro)
            ErrExit = True
        End If

        If Not ErrExit Then

            Try
                For Each Gbase As ISHGBase In m_SelectedElements
                    Dim rowID As Integer = BLL.Reinigung.FMReinigungLayer.GetRowID(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID)
                    If rowID >= 0 Then
                        ' Position 17 carries the Decimal value of the numeric control unchanged.
                        BLL.Reinigung.FMReinigungLayer.SaveRein(m_datasource, VersionID, Gbase.RKVId, Gbase.GewerkID, m_UID, rowID, , , , , , , , , , , Me.numVerstellungsgrad.Value)
                    Else
                        RowsNotFound = True
                    End If
                Next

                If RowsNotFound = False Then
                    MsgBox("Der Verstellungsgrad wurde erfolgreich zugewiesen!", MsgBoxStyle.Information, "Zuweisen...")
                Else
                    MsgBox("Einige Element konnten nicht zugewiesen werden, da noch keine Grundzuweisung vorhanden ist.", MsgBoxStyle.Exclamation, "Zuweisen...")
                End If
                warnPro.SetError(Me.numVerstellungsgrad, String.Empty)
                AfterZuw()
            Catch ex As Exception
                MsgBox("Fehler bei der Zuweisung!" & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, "Zuweisen...")
            End Try
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Opens the automatic assignment for the first room Liegenschaft and the first 14 characters
    ''' of the first floor ID, then refills the version combo afterwards. A missing ID, or a floor
    ''' ID shorter than 14 characters, throws and ends in the logged error.
    ''' </summary>
    Private Sub cmdAutomZuw_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAutomZuw.Click
        Try
            Dim LiegIDs() As String = ISH.BLL.Common.ObjectKeyProvider.GetLiegIds_FromROOMs_Arr
            Dim FloorIDs() As String = ISH.BLL.Common.ObjectKeyProvider.GetFloorIds_FromROOMs_Arr
            Dim f As Form = New BLL.FAutomZuweisung(m_datasource, LiegIDs(0), "", False, FloorIDs(0).Substring(0, 14))
            f.StartPosition = FormStartPosition.CenterParent
            f.ShowDialog()
            f.Dispose()
            ' The version list is refilled after the dialog closes.
            FillVersCombo()

        Catch ex As Exception
            LogHandler.ShowError(GetType(ZuweiRein), "Fehler beim autom. Zuweisen " & ex.Message, ex)
        End Try

    End Sub

End Class
