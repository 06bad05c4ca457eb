Imports GarlaRen
Imports ISH.BLL
Imports ISH.BLL.Reinigung

''' <summary>The jobs of the assignment panel ZuweiRein and its data provider, driven through the host window.</summary>
Public Class ZuweiReinTests
    ''' <summary>Two categories, an area of the object and one of the whole property, room 0001 assigned in the Bestand version.</summary>
    Public Const Data As String = "INSERT INTO T_REINKAT (REINKAT_BEZ) VALUES ('Büro'), ('Flur');" &
        "INSERT INTO T_REINBER VALUES (1, 'Nord', '123456-789'), (2, 'Alle', '123456-000');" &
        "INSERT INTO T_RAUM_REINIGUNG (VERSION_ID, RKV_ID, GEWERK_ID, REINKAT_ID, REINBER_ID, RAUM_REIN_INT, RAUM_REIN_INT_EINHEIT, RAUM_REIN_AUFSCHLAG, " &
        "CREATEDATE, CREATEUID, CHANGEDATE, CHANGEUID) VALUES (1, '123456-789-001-0001', 49, 1, 1, 2, 'WOECHENTLICH', 5, '2026-01-02', 1, '2026-01-02', 1);"
    ''' <summary>
    ''' Room key of the only assignment row in Data. SelectRooms matches list entries by their
    ''' ending, so "0001" selects this room.
    ''' </summary>
    Private Const Room1 As String = "123456-789-001-0001"

    ''' <summary>
    ''' Fills every field of the panel with fixed values and varies only the main interval, so a
    ''' test can submit a non-number first and a valid number second. SelectedIndex 1 is the second
    ''' category inserted by Data, 'Flur'. Because TestHost restarts identities, that category has
    ''' id 2, which the tests later find as REINKAT_ID=2.
    ''' </summary>
    Private Shared Sub FillFields(ByVal p As ZuweiRein, ByVal Interval As String)
        p.cmbReinkat.SelectedIndex = 1
        p.cmbReininterv.Text = Interval
        p.cmbNebenReininterv.Text = "1"
        p.cmbNebenReindauer.Text = "15"
        ' The surcharge of 10 is what the full assignment test later expects in
        ' RAUM_REIN_AUFSCHLAG, replacing the 5 from Data.
        p.txtZR_Zuschlag.Text = "10"
    End Sub

    ''' <summary>
    ''' Loading the panel fills the version combo and the two categories from Data, and registers
    ''' the REINManData provider. Its publication follows the Data row: room 0001 has a row in
    ''' version 1 and is published "Ja", while room 0002 has none and is published "Nein".
    ''' </summary>
    <Fact>
    Public Sub Load_FillsVersionsAndCategories_RegistersProviderAndPublishes()
        Using h As New TestHost(SetupSql:=Data)
            Dim p As ZuweiRein = h.Form.Plugin
            Assert.Equal("Bestand 2026 (Bestand)", p.cmbVersion.Text)
            Assert.Equal(2, p.cmbVersion.Items.Count)
            Assert.Equal(2, p.cmbReinkat.Items.Count)
            Assert.True(h.Form.Manager.ElementsDataProviders.ContainsKey("REINManData"))
            Assert.Equal("Ja", h.Published(Room1, "REINZuweisung"))
            Assert.Equal("Nein", h.Published("123456-789-001-0002", "REINZuweisung"))
            Assert.Equal("Reinigungsmanagement", h.Form.Controls.Find("panTop", True)(0).Controls.OfType(Of ISH.PlugInLib.ucHeader)().Single().Title)
            Assert.False(p.lblNoDataSource.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Checks two failure modes in turn. First, a user that SetupSql adds with no further rows gets
    ''' a disabled panel and the no-rights header title. Second, a host on a project without data
    ''' sources shows lblNoDataSource and keeps showing it after another plan is opened.
    ''' </summary>
    <Fact>
    Public Sub Load_WithoutDataSourceOrReadRight()
        Using h As New TestHost(UserName:="gast", SetupSql:="INSERT INTO ixUser VALUES (3, 'gast', 'Gustav Gast');")
            Assert.False(h.Form.Plugin.Enabled)
            Assert.Equal(Global.GarlaRen.My.Resources.strPlugInTitleNoRights, h.Form.Controls.Find("panTop", True)(0).Controls.OfType(Of ISH.PlugInLib.ucHeader)().Single().Title)
        End Using
        ' TestHost.Dispose has closed the first host by now. A fresh, empty XMLProject is put in
        ' place so the second host form finds no data source.
        ISH.XMLStructure.XMLProject.ActiveProject = New ISH.XMLStructure.XMLProject()
        Using f As New Host.HostForm(IO.Path.Combine(TestHost.SampleDir, "123456-789_EG.xml"))
            f.Show()
            Assert.True(f.Plugin.lblNoDataSource.Visible)
            ' Any dialog is answered with OK. The empty list of texts shows that switching plans
            ' without a data source opens no dialog.
            Assert.Empty(Dialogs.Answer(Sub() f.OpenPlan(IO.Path.Combine(TestHost.SampleDir, "123456-789_OG.xml")), "OK").Texts)
            Assert.True(f.Plugin.lblNoDataSource.Visible)
        End Using
    End Sub

    ''' <summary>
    ''' Walks one panel through four selections and checks what each shows: a room with a row, a
    ''' room with a row plus a room without one, the room without a row alone, and nothing at all.
    ''' Finally it selects a room whose row cannot be read back.
    ''' </summary>
    <Fact>
    Public Sub Selection_ShowsAssignment_MarksDifferences_HidesWhenEmpty()
        Using h As New TestHost(SetupSql:=Data)
            Dim p As ZuweiRein = h.Form.Plugin
            h.SelectRooms("0001")
            Assert.True(p.panFL.Visible)
            Assert.Equal("Ja", p.lblReinZuw.Text)
            Assert.Equal("Büro", p.cmbReinkat.Text)
            Assert.Equal("2", p.cmbReininterv.Text)
            Assert.Equal("02.01.2026 00:00:00", p.lblReinDat.Text)
            Assert.Equal("admin", p.lblReinUser.Text)
            ' With a single room there is nothing to compare, so no difference warning is set.
            Assert.Equal(String.Empty, p.warnPro.GetError(p.cmbReinkat))

            ' Room 0001 has a row and 0002 has none, so fields whose values differ between them
            ' get strDiffWarnReinZuw. cmbNebenReindauerEinh gets no warning.
            h.SelectRooms("0001", "0002")
            Assert.Equal(Global.GarlaRen.My.Resources.strDiffWarnReinZuw, p.warnPro.GetError(p.cmbReinkat))
            Assert.Equal(Global.GarlaRen.My.Resources.strDiffWarnReinZuw, p.warnPro.GetError(p.txtZR_Zuschlag))
            Assert.Equal(String.Empty, p.warnPro.GetError(p.cmbNebenReindauerEinh))

            ' For a room without a row the panel clears the category and shows a surcharge of "0".
            h.SelectRooms("0002")
            Assert.Equal("Nein", p.lblReinZuw.Text)
            Assert.Equal(-1, p.cmbReinkat.SelectedIndex)
            Assert.Equal("0", p.txtZR_Zuschlag.Text)

            h.SelectRooms()
            Assert.False(p.panFL.Visible)
            Assert.True(p.lblNotSelected.Visible)

            ' A degree of 150 stored in the row makes reading the assignment fail. The error
            ' dialog is answered with OK, and the fields stay empty rather than half filled.
            h.Db.ExcecuteNonQuery("UPDATE T_RAUM_REINIGUNG SET RAUM_REIN_VERSTELLUNGSGRAD=150", Nothing)
            Dim d = Dialogs.Answer(Sub() h.SelectRooms("0001"), "OK")
            Assert.StartsWith("Fehler beim Lesen der Zuweisung!", d.Texts.Single())
            Assert.Equal(-1, p.cmbReinkat.SelectedIndex)
            Assert.Equal("", p.lblReinZuw.Text)
        End Using
    End Sub

    ''' <summary>
    ''' A right row with ALLOWREAD and ALLOWWRITE both FALSE on the floor key '123456-789-001'
    ''' covers room 0001 of that floor. The panel shows the no-read text and disables the field
    ''' panel.
    ''' </summary>
    <Fact>
    Public Sub Selection_WithoutReadRightOnTheFloor()
        Using h As New TestHost(SetupSql:="INSERT INTO ixRight (USER_ID, CATEGORY, RKV_KEY, ALLOWREAD, ALLOWWRITE, GROUPLEVEL) VALUES (1, 'Reinigungsmanagement', '123456-789-001', FALSE, FALSE, 100);")
            h.SelectRooms("0001")
            Assert.Equal("Keine Rechte zum Lesen!", h.Form.Plugin.lblReinZuw.Text)
            Assert.False(h.Form.Plugin.panFL.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' The interval "drei" is refused with msgNumberErrPro, and nothing is written: the count stays
    ''' at the one Data row. With "3" the row of 0001 is updated and one for 0002 is inserted, so
    ''' exactly two rows match the new values. The new row records creator 1, which is the id of the
    ''' signed-in admin, as lblReinUser shows.
    ''' </summary>
    <Fact>
    Public Sub Zuweisen_RefusesNonNumbers_ThenInsertsAndUpdatesRows()
        Using h As New TestHost(SetupSql:=Data)
            Dim p As ZuweiRein = h.Form.Plugin
            h.SelectRooms("0001", "0002")
            FillFields(p, "drei")
            p.cmdZuw.PerformClick()
            Assert.Equal(Global.GarlaRen.My.Resources.msgNumberErrPro, p.errPro.GetError(p.cmbReininterv))
            Assert.Equal(1L, h.Scalar("SELECT COUNT(*) FROM T_RAUM_REINIGUNG"))

            FillFields(p, "3")
            Dim d = Dialogs.Answer(Sub() p.cmdZuw.PerformClick(), "OK")
            Assert.Equal({"Reinigungen wurden erfolgreich zugewiesen!"}, d.Texts)
            Assert.Equal(String.Empty, p.errPro.GetError(p.cmbReininterv))
            Assert.Equal(2L, h.Scalar("SELECT COUNT(*) FROM T_RAUM_REINIGUNG WHERE VERSION_ID=1 AND REINKAT_ID=2 AND RAUM_REIN_INT=3 AND RAUM_REIN_AUFSCHLAG=10"))
            Assert.Equal(1, h.Scalar("SELECT CREATEUID FROM T_RAUM_REINIGUNG WHERE RKV_ID='123456-789-001-0002'"))
            Assert.Equal("Ja", p.lblReinZuw.Text)
            Assert.Equal("admin", p.lblReinUser.Text)
            ' After assigning, the published category of both rooms follows the new category 2,
            ' 'Flur'.
            Assert.Equal("Flur", h.Published("123456-789-001-0002", "REINKat"))
            Assert.Equal("Flur", h.Published(Room1, "REINKat"))
        End Using
    End Sub

    ''' <summary>
    ''' The delete button works on the current selection only. A plan element with an empty room
    ''' key, chosen after the room, leaves nothing to delete, so the row count stays at 1. Selecting
    ''' 0001 again makes the delete remove its row and republish the room as "Nein".
    ''' </summary>
    <Fact>
    Public Sub ZuweisungLoeschen_RemovesTheRoomsAssignment()
        Using h As New TestHost(SetupSql:=Data)
            h.SelectRooms("0001")
            ' A plan element without a room key, selected after the room, leaves no room to delete.
            h.Form.Plugin.SelectedGraphElementsChanged(New ISH.ISHCollections.ISHHashArrayList From {New ISH.ISH2DEngine.ISHGraphObjects.ISHGBase("", 0, "TEXT")})
            Dialogs.Answer(Sub() h.Form.Plugin.cmdZuwLoe.PerformClick(), "OK")
            Assert.Equal(1L, h.Scalar("SELECT COUNT(*) FROM T_RAUM_REINIGUNG"))

            h.SelectRooms("0001")
            Dim d = Dialogs.Answer(Sub() h.Form.Plugin.cmdZuwLoe.PerformClick(), "OK")
            Assert.Equal({"Reinigungen wurden erfolgreich gelöscht!"}, d.Texts)
            Assert.Equal(0L, h.Scalar("SELECT COUNT(*) FROM T_RAUM_REINIGUNG"))
            Assert.Equal("Nein", h.Form.Plugin.lblReinZuw.Text)
            Assert.Equal("Nein", h.Published(Room1, "REINZuweisung"))
        End Using
    End Sub

    ''' <summary>
    ''' cmdKatZuw writes only the category. It changes the existing row of 0001 to 2 and leaves
    ''' interval 2, surcharge 5 and area 1 from Data as they were. Room 0002 has no row, so the
    ''' message reports rooms without a basic assignment. cmdZuschlZuw then refuses "x", and "7"
    ''' changes only the surcharge while the category stays 2.
    ''' </summary>
    <Fact>
    Public Sub SingleField_ChangesOnlyThatField_ReportsRoomsWithoutRow()
        Using h As New TestHost(SetupSql:=Data)
            Dim p As ZuweiRein = h.Form.Plugin
            h.SelectRooms("0001", "0002")
            p.cmbReinkat.SelectedIndex = 1
            Dim d = Dialogs.Answer(Sub() p.cmdKatZuw.PerformClick(), "OK")
            Assert.Equal({"Einige Element konnten nicht zugewiesen werden, da noch keine Grundzuweisung vorhanden ist."}, d.Texts)
            Dim row As DataRow = h.Db.RunQuery("SELECT * FROM T_RAUM_REINIGUNG").Rows.Cast(Of DataRow)().Single()
            Assert.Equal(2, row("REINKAT_ID"))
            Assert.Equal(2.0F, row("RAUM_REIN_INT"))
            Assert.Equal(5.0, row("RAUM_REIN_AUFSCHLAG"))
            Assert.Equal(1, row("REINBER_ID"))

            h.SelectRooms("0001")
            p.txtZR_Zuschlag.Text = "x"
            p.cmdZuschlZuw.PerformClick()
            Assert.Equal(Global.GarlaRen.My.Resources.msgNumberErrPro, p.errPro.GetError(p.txtZR_Zuschlag))
            p.txtZR_Zuschlag.Text = "7"
            d = Dialogs.Answer(Sub() p.cmdZuschlZuw.PerformClick(), "OK")
            Assert.Equal({"Der Zuschlag wurde erfolgreich zugewiesen!"}, d.Texts)
            Assert.Equal(7.0, h.Scalar("SELECT RAUM_REIN_AUFSCHLAG FROM T_RAUM_REINIGUNG"))
            Assert.Equal(2, h.Scalar("SELECT REINKAT_ID FROM T_RAUM_REINIGUNG"))
        End Using
    End Sub

    ''' <summary>
    ''' Choosing a version stores it in My.Settings.RVersion. Version 2 has no row for room 0001, so
    ''' both the panel and the published data switch to "Nein". Choosing version 1 again brings back
    ''' "Ja".
    ''' </summary>
    <Fact>
    Public Sub VersionChoice_KeepsVersion_PublishesAndShowsSelectionForIt()
        Using h As New TestHost(SetupSql:=Data)
            Dim p As ZuweiRein = h.Form.Plugin
            h.SelectRooms("0001")
            p.cmbVersion.SelectedValue = 2
            Assert.Equal(2, Global.GarlaRen.My.Settings.RVersion)
            Assert.Equal("Nein", p.lblReinZuw.Text)
            Assert.Equal("Nein", h.Published(Room1, "REINZuweisung"))
            p.cmbVersion.SelectedValue = 1
            Assert.Equal("Ja", p.lblReinZuw.Text)
        End Using
    End Sub

    ''' <summary>
    ''' The dialog handler receives the version admin form. It records whether the grid allows new
    ''' rows, adds a row named 'Planung 2028' with empty ids, and presses OK. Saving gives the new
    ''' version the number 3, after the two sample versions, and the combo is reloaded to three
    ''' entries.
    ''' </summary>
    <Fact>
    Public Sub Versionsverwaltung_OpensWithRights_NewVersionAppearsInCombo()
        Using h As New TestHost()
            Dim allowNew As Boolean
            Dialogs.Handle(Sub(f)
                               Dim grid = DirectCast(f, FVersionAdmin).VersionAdmin
                               allowNew = grid.AllowNew
                               DirectCast(grid.DataSource, DataTable).Rows.Add(DBNull.Value, DBNull.Value, "Planung 2028", False)
                               Dialogs.Press(f, "OK")
                           End Sub, Sub() h.Form.Plugin.cmdVersion.PerformClick())
            Assert.True(allowNew)
            Assert.Equal(3, h.Form.Plugin.cmbVersion.Items.Count)
            Assert.Equal(3L, h.Scalar("SELECT VERSION FROM FMVERSION WHERE NAME='Planung 2028'"))
        End Using
    End Sub
    ''' <summary>
    ''' The user "leser" does not see the automatic assignment button, while the admin does.
    ''' Clicking it opens the host dialog, whose lblInfo lists the property, an empty object line
    ''' and the floor of the plan. The version combo keeps its two entries afterwards.
    ''' </summary>
    <Fact>
    Public Sub AutomZuweisung_VisibleAtGroupLevel100_OpensHostDialog()
        Using h As New TestHost(UserName:="leser")
            Assert.False(h.Form.Plugin.cmdAutomZuw.Visible)
        End Using
        Using h As New TestHost()
            Assert.True(h.Form.Plugin.cmdAutomZuw.Visible)
            Assert.Equal("Liegenschaft: 123456" & vbCrLf & "Objekt: " & vbCrLf & "Geschoss: 123456-789-001", Dialogs.ShownText("lblInfo", Sub() h.Form.Plugin.cmdAutomZuw.PerformClick()))
            Assert.Equal(2, h.Form.Plugin.cmbVersion.Items.Count)
        End Using
    End Sub

    ''' <summary>
    ''' Each screen is opened or changed while the database is unreachable, and the texts of all
    ''' dialogs are collected. Only the first line of each text, split at the carriage return, is
    ''' compared.
    ''' </summary>
    <Fact>
    Public Sub DatabaseFailureWhileLoading_IsReported_AndTheScreensStayUsable()
        Using h As New TestHost(SetupSql:=Data)
            Dim p As ZuweiRein = h.Form.Plugin
            ' Setting -1 first means the later check for 2 can only pass if the version chosen
            ' after the failure was stored.
            Global.GarlaRen.My.Settings.RVersion = -1
            Dim texts As List(Of String) = h.WhileDatabaseDown(Sub() p.cmdAutomZuw.PerformClick())
            p.cmbVersion.SelectedValue = 2
            Assert.Equal(2, Global.GarlaRen.My.Settings.RVersion)

            h.SelectRooms("0001")
            texts.AddRange(h.WhileDatabaseDown(Sub() p.cmdRaumGrundRein.PerformClick()))
            texts.AddRange(h.WhileDatabaseDown(Sub() p.cmdReinKat.PerformClick()))
            ' The area screen is opened while the database is still reachable. Only the object
            ' change that follows runs while it is down, so the failure comes from loading the
            ' areas.
            p.cmdReinBer.PerformClick()
            Dim r As ucVer_ReinBer = p.panMain.Controls.OfType(Of ucVer_ReinBer)().Single()
            texts.AddRange(h.WhileDatabaseDown(Sub() r.cmbObjekt.SelectedValue = "000"))
            Assert.Equal({"Automatische Zuweisung", "Fehler beim Laden der Versionen!", "Fehler beim Laden der Grundreinigungen!",
                          "Fehler beim Laden der Reinigungskategorien!", "Fehler beim Laden der Reinigungsbereiche!"}, texts.Select(Function(t) t.Split(ControlChars.Cr)(0)))
        End Using
    End Sub

    ''' <summary>
    ''' The report window receives the selected room keys and SQL parameters: version 1, the
    ''' property key "123456" taken from the start of the room key, and a temp path. It stays open
    ''' and follows later selections. cmdAnordnen sizes it to the full width of the working area of
    ''' its screen.
    ''' </summary>
    <Fact>
    Public Sub Berichte_OpensTrackedReportWindowThatFollowsSelection()
        Using h As New TestHost()
            h.SelectRooms("0001")
            h.Find(Of Button)("cmdReport").PerformClick()
            Dim report As FReports = Application.OpenForms.OfType(Of FReports)().Single()
            Assert.Equal("123456-789-001-0001", report.SelectedObjects)
            Assert.Equal(1, report.SQLParameters("@rversid"))
            Assert.Equal("123456", report.SQLParameters("@liegExcelId"))
            Assert.Equal("123456-789-001-0001", report.SQLParameters("@selectedrkvids"))
            Assert.True(report.SQLParameters.ContainsKey("@TempPfad"))

            h.SelectRooms("0002")
            Assert.Equal("123456-789-001-0002", report.SelectedObjects)
            DirectCast(report.Controls.Find("cmdAnordnen", True).Single(), Button).PerformClick()
            Assert.Equal(Screen.FromHandle(report.Handle).WorkingArea.Width, report.Width)
        End Using
    End Sub

    ''' <summary>
    ''' HelpRequested is a shared event, so the handler is removed right after the click. Otherwise
    ''' it would still be attached to the event in later tests.
    ''' </summary>
    <Fact>
    Public Sub Hilfe_AsksTheHostForTheHelpTopic()
        Using h As New TestHost()
            Dim address As String = Nothing
            Dim handler As ISH.PlugInLib.PlugInManager.HelpRequestedEventHandler = Sub(c, a) address = a
            AddHandler ISH.PlugInLib.PlugInManager.HelpRequested, handler
            h.Find(Of Button)("cmdHelp").PerformClick()
            RemoveHandler ISH.PlugInLib.PlugInManager.HelpRequested, handler
            Assert.Equal("ms-its:hilfesystem.chm::/Reinigungsmanagement.chm::/Reinigungsmanagement.htm#ReinUeberschrift", address)
        End Using
    End Sub

    ''' <summary>
    ''' The extra row belongs to version 2 and room 0001 of floor 002, the OG plan. After version 2
    ''' is chosen on the EG plan, opening the OG plan drops the selection and hides the field panel.
    ''' The OG rooms are published under version 2: room 0001 as "Ja" with REINVersID "2", and room
    ''' 0002 as "Nein". Selecting 0001 there shows category 2, 'Flur'.
    ''' </summary>
    <Fact>
    Public Sub OtherPlan_PublishedDataVersionsAndSelectionFollow()
        Using h As New TestHost(SetupSql:=Data & "INSERT INTO T_RAUM_REINIGUNG (VERSION_ID, RKV_ID, GEWERK_ID, REINKAT_ID, REINBER_ID, CREATEDATE, CREATEUID, CHANGEDATE, CHANGEUID) VALUES (2, '123456-789-002-0001', 49, 2, 1, '2026-01-02', 1, '2026-01-02', 1);")
            Assert.Equal("Ja", h.Published(Room1, "REINZuweisung"))
            h.SelectRooms("0001")
            h.Form.Plugin.cmbVersion.SelectedValue = 2
            h.Form.OpenPlan(IO.Path.Combine(TestHost.SampleDir, "123456-789_OG.xml"))
            Assert.False(h.Form.Plugin.panFL.Visible)
            Assert.Equal("Ja", h.Published("123456-789-002-0001", "REINZuweisung"))
            Assert.Equal("2", h.Published("123456-789-002-0001", "REINVersID"))
            Assert.Equal("Nein", h.Published("123456-789-002-0002", "REINZuweisung"))
            Assert.Equal(2, h.Form.Plugin.cmbVersion.Items.Count)
            h.SelectRooms("0001")
            Assert.Equal("Ja", h.Form.Plugin.lblReinZuw.Text)
            Assert.Equal("Flur", h.Form.Plugin.cmbReinkat.Text)
        End Using
    End Sub

    ''' <summary>
    ''' Clears the published data and calls the provider directly for the current plan, which
    ''' publishes three entries under the collector. The interval text "2xWOECHENTLICH" is
    ''' RAUM_REIN_INT 2 followed by the unit. The creator is shown as name plus id in parentheses,
    ''' and the change date without its time. A room without a row gets "**ND**" as category and no
    ''' version id.
    ''' </summary>
    <Fact>
    Public Sub ReinDataProvider_PublishAll_PublishesEveryRoomOfTheFloorsBestandVersion()
        Using h As New TestHost(SetupSql:=Data)
            h.Form.Manager.Published.Clear()
            h.Form.Manager.ElementsDataProviders("REINManData").PublishAll(ISH.XMLStructure.XMLDocument.XMLDoc.CurrentXMLDoc)
            Assert.Equal(3, h.Form.Manager.Published("GarlaRen.DRARALIODataCollector").Count)
            Assert.Equal("Büro", h.Published(Room1, "REINKat"))
            Assert.Equal("Nord", h.Published(Room1, "REINBer"))
            Assert.Equal("2xWOECHENTLICH", h.Published(Room1, "REINInt"))
            Assert.Equal("02.01.2026", h.Published(Room1, "REINChangedt"))
            Assert.Equal("Anna Admin (1)", h.Published(Room1, "REINCreateUser"))
            Assert.Equal("1", h.Published(Room1, "REINVersID"))
            Assert.Equal("Bestand 2026", h.Published(Room1, "REINVersName"))
            Assert.Equal("**ND**", h.Published("123456-789-001-0002", "REINKat"))
            Assert.Null(h.Published("123456-789-001-0002", "REINVersID"))
        End Using
    End Sub

    ''' <summary>
    ''' Each of the six buttons writes only its own column of the one row of 0001. The category 1
    ''' and surcharge 5 from Data survive, because no button for them is pressed. The duration unit
    ''' reads MINUTEN, although the test never sets it.
    ''' </summary>
    <Fact>
    Public Sub SingleFieldButtons_EachWritesItsOwnColumn()
        Using h As New TestHost(SetupSql:=Data)
            Dim p As ZuweiRein = h.Form.Plugin
            h.SelectRooms("0001")
            p.cmbReinbereich.SelectedValue = 2
            p.cmbReininterv.Text = "4"
            p.cmbReinintervEinh.Text = "MONATLICH"
            p.cmbNebenReininterv.Text = "5"
            p.cmbNebenReinintervEinh.Text = "JAEHRLICH"
            p.cmbNebenReindauer.Text = "30"
            p.txtNebenReinBeschr.Text = "Fenster innen"
            p.numVerstellungsgrad.Value = 40
            For Each b As Button In {p.cmdBerZuw, p.cmdIntZuw, p.cmdNIntZuw, p.cmdNDauerZuw, p.cmdNIntBeschrZuw, p.cmdVerstellungZuw}
                Dialogs.Answer(Sub() b.PerformClick(), "OK")
            Next
            Dim row As DataRow = h.Db.RunQuery("SELECT * FROM T_RAUM_REINIGUNG").Rows(0)
            ' Every column is compared through ToString, so numeric columns such as RAUM_REIN_INT
            ' 4 compare as the text "4".
            Assert.Equal({"2", "4", "MONATLICH", "5", "JAEHRLICH", "30", "MINUTEN", "Fenster innen", "40", "1", "5"},
                         {"REINBER_ID", "RAUM_REIN_INT", "RAUM_REIN_INT_EINHEIT", "RAUM_REIN_INTN", "RAUM_REIN_INTN_EINHEIT", "RAUM_REIN_INTN_DAUER",
                          "RAUM_REIN_INTN_DAUEREINHEIT", "RAUM_REIN_INTN_BESCHREIBUNG", "RAUM_REIN_VERSTELLUNGSGRAD", "REINKAT_ID", "RAUM_REIN_AUFSCHLAG"}.Select(Function(c) row(c).ToString()))
        End Using
    End Sub
End Class
