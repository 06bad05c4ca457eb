Imports GarlaRen
Imports ISH.BLL.LROOE

''' <summary>The jobs of the master-data screens opened from the panel.</summary>
Public Class MasterDataTests
    ''' <summary>A firm of user 1 with a condition, its prices and an area record, and a firm of user 2.</summary>
    Private Const Firms As String = ZuweiReinTests.Data &
        "INSERT INTO T_REIN_FIRMA (NAME, BESCHREIBUNG, EXTERN, CHANGEUID) VALUES ('Glanz', 'Fenster', TRUE, '1'), ('Blitz', '', FALSE, '2');" &
        "INSERT INTO T_REIN_FIRMA_COND (FIRMA_ID, NAME, CHANGEUID) VALUES (1, 'Standard', '1');" &
        "INSERT INTO T_REIN_FIRMA_COND_KAT (FIRMA_ID, COND_ID, KAT_ID, PM2, CHANGEUID) VALUES (1, 1, 1, '2', '1'), (1, 1, 2, '3', '1');" &
        "INSERT INTO T_REINBER_ZUSATZ (REINBER_ID, FIRMA_ID, COND_ID, PERS_ID) VALUES (2, 1, 1, 'P001');"

    ''' <summary>
    ''' Drives the panel's master-data screens through their buttons and grid cells in a TestHost:
    ''' basic cleaning of rooms, firms, conditions with prices per category, cleaning categories and
    ''' cleaning areas, and finally the guard against switching screens with unsaved edits. Each
    ''' test opens its screen from the plug-in's panMain. It answers the message boxes through
    ''' Dialogs by button text, in the order the boxes appear. It then checks both the grid and the
    ''' database through h.Scalar. Two tests sign in as leser to check refused edits, refused
    ''' deletions and properties left out of the list.
    ''' </summary>
    <Fact>
    Public Sub Grundreinigung_AddEditDeleteClose()
        Using h As New TestHost()
            ' Two rooms are selected, so one assignment writes two rows; the count further down
            ' depends on this.
            h.SelectRooms("0001", "0002")
            h.Form.Plugin.cmdRaumGrundRein.PerformClick()
            Dim g As ZuweiGrundRein = h.Form.Plugin.panMain.Controls.OfType(Of ZuweiGrundRein)().Single()
            g.txtRein.Text = "Fenster"
            ' Adding shows one confirmation, answered with OK. Each selected room gets a row with
            ' the entered description and today's date as a yyyyMMdd string.
            Dim d = Dialogs.Answer(Sub() g.cmdAddRein.PerformClick(), "OK")
            Assert.Equal({"Grundreinigung erfolgreich zugewiesen!"}, d.Texts)
            Assert.Equal(2L, h.Scalar("SELECT COUNT(*) FROM T_RAUM_GRUNDREINIGUNG WHERE BESCHREIBUNG='Fenster' AND DATUM='" & Now.ToString("yyyyMMdd") & "'"))
            Assert.Equal(2, g.dgGRein.Rows.Count)
            ' The grid shows the rooms' door numbers, and row 0 is EG.01; the later edits and the
            ' deletion address rows by index.
            Assert.Equal("EG.01", g.dgGRein.Rows(0).Cells("colTuersnr").Value)

            ' Edits made through TestHost.EditCell reach the database only on cmdSave. The date is
            ' a yyyyMMdd string, like the one written when adding.
            TestHost.EditCell(g.dgGRein, "colBeschr", 0, "Glas")
            TestHost.EditCell(g.dgGRein, "colDatum", 0, "20270101")
            g.cmdSave.PerformClick()
            Assert.Equal("20270101", h.Scalar("SELECT DATUM FROM T_RAUM_GRUNDREINIGUNG WHERE BESCHREIBUNG='Glas'"))

            ' An unsaved edit of row 1 disables adding. It also turns a deletion into a warning
            ' only, which the handler simply closes. Row 1 keeps the edited text until cmdCancel
            ' brings back Fenster.
            TestHost.EditCell(g.dgGRein, "colBeschr", 1, "Boden")
            g.txtRein.Text = "Decke"
            Assert.False(g.cmdAddRein.Enabled)
            d = Dialogs.Handle(Sub(f) f.Close(), Sub() TestHost.ClickCell(g.dgGRein, "colDelete", 0))
            Assert.Equal({"Bitte speichern oder verwerfen Sie zuerst Ihre Änderungen!"}, d.Texts)
            Assert.Equal("Boden", g.dgGRein.Rows(1).Cells("colBeschr").Value)
            g.cmdCancel.PerformClick()
            Assert.Equal("Fenster", g.dgGRein.Rows(1).Cells("colBeschr").Value)

            ' With no edits pending, deletion first asks (Yes) and then confirms (OK), leaving one
            ' of the two rows.
            d = Dialogs.Answer(Sub() TestHost.ClickCell(g.dgGRein, "colDelete", 0), "Yes", "OK")
            Assert.Equal(1L, h.Scalar("SELECT COUNT(*) FROM T_RAUM_GRUNDREINIGUNG"))

            ' Closing disposes the screen and shows the panel's panFL again.
            g.cmdClose.PerformClick()
            Assert.True(g.IsDisposed)
            Assert.True(h.Form.Plugin.panFL.Visible)
        End Using
    End Sub
    ''' <summary>
    ''' Opens the firm screen from the panel and returns the one ucVer_Firmen placed in panMain.
    ''' Single fails the test if there is none or more than one.
    ''' </summary>
    Private Shared Function OpenFirmen(ByVal h As TestHost) As ucVer_Firmen
        h.Form.Plugin.cmdFirmen.PerformClick()
        Return h.Form.Plugin.panMain.Controls.OfType(Of ucVer_Firmen)().Single()
    End Function

    <Fact>
    Public Sub Firmen_AddEditCancelDeleteDocumentsClose()
        ' Every room assignment is set to category 2 before the screen opens; the last check of
        ' this test expects the panel's category box to read Flur.
        Using h As New TestHost(SetupSql:=Firms & "UPDATE T_RAUM_REINIGUNG SET REINKAT_ID=2;")
            h.SelectRooms("0001")
            Dim f As ucVer_Firmen = OpenFirmen(h)
            ' Row 0 shows its changing user by name (admin), while a firm added now is stored with
            ' the user id '1' in CHANGEUID.
            Assert.Equal("admin", f.dgFirmen.Rows(0).Cells("colChangeUIDView").Value)
            f.txtName.Text = "Sauber KG"
            Dim d = Dialogs.Answer(Sub() f.cmdAddFirma.PerformClick(), "OK")
            Assert.Equal({"Firma erfolgreich angelegt!"}, d.Texts)
            Assert.Equal("1", h.Scalar("SELECT CHANGEUID FROM T_REIN_FIRMA WHERE NAME='Sauber KG'"))
            ' The two firms from the setup plus the new one.
            Assert.Equal(3, f.dgFirmen.Rows.Count)

            ' Rows are found by firm name with TestHost.RowOf rather than by a fixed index, so the
            ' grid's order does not matter to the edits.
            TestHost.EditCell(f.dgFirmen, "colFFirma", TestHost.RowOf(f.dgFirmen, "colFFirma", "Blitz"), "Blitz AG")
            f.cmdSave.PerformClick()
            Assert.Equal(1L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA WHERE NAME='Blitz AG'"))

            ' An edit of Glanz followed by cmdCancel leaves the grid showing the stored name
            ' again.
            Dim glanz As Integer = TestHost.RowOf(f.dgFirmen, "colFFirma", "Glanz")
            TestHost.EditCell(f.dgFirmen, "colFFirma", glanz, "Falsch")
            f.cmdCancel.PerformClick()
            Assert.Equal("Glanz", f.dgFirmen.Rows(glanz).Cells("colFFirma").Value)

            ' ShownText reads lblDoc of the document dialog opened from the row and closes the
            ' dialog; only the start of the text is checked.
            Assert.StartsWith("Dokumente zu 123456--1 (100/102)", Dialogs.ShownText("lblDoc", Sub() TestHost.ClickCell(f.dgFirmen, "colDoc", glanz)))

            ' Deleting Glanz is confirmed with Yes but stays pending. Closing then asks once about
            ' the unsaved change, and Cancel keeps the screen open.
            Dialogs.Answer(Sub() TestHost.ClickCell(f.dgFirmen, "colFdelete", glanz), "Yes")
            d = Dialogs.Answer(Sub() f.cmdClose.PerformClick(), "Cancel")
            Assert.Single(d.Texts)
            Assert.False(f.IsDisposed)
            ' Saving removes firm 1 together with its condition, its prices and its area record;
            ' the setup gave these rows to firm 1 only, so all four counts drop to zero.
            f.cmdSave.PerformClick()
            Assert.Equal(0L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA WHERE ID=1"))
            Assert.Equal(0L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA_COND"))
            Assert.Equal(0L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA_COND_KAT"))
            Assert.Equal(0L, h.Scalar("SELECT COUNT(*) FROM T_REINBER_ZUSATZ"))

            ' A 101-character name cannot be stored. On closing, No makes the screen try to save,
            ' the failure shows an error box (OK), and the screen stays open. Yes then closes
            ' without saving, so the database keeps Blitz AG.
            TestHost.EditCell(f.dgFirmen, "colFFirma", TestHost.RowOf(f.dgFirmen, "colFFirma", "Blitz AG"), New String("X"c, 101))
            d = Dialogs.Answer(Sub() f.cmdClose.PerformClick(), "No", "OK")
            Assert.StartsWith("Fehler beim Speichern der Änderungen!", d.Texts(1))
            Assert.False(f.IsDisposed)
            Dialogs.Answer(Sub() f.cmdClose.PerformClick(), "Yes")
            Assert.True(f.IsDisposed)
            Assert.Equal(1L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA WHERE NAME='Blitz AG'"))
            ' After the firm screen closes, the panel's category box is expected to read Flur,
            ' following the category 2 set in the setup.
            Assert.Equal("Flur", h.Form.Plugin.cmbReinkat.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Firmen_UserAboveGroupLevel100_EditsAndDeletesOnlyOwnFirms()
        ' Glanz was set up with CHANGEUID 1 and Blitz with 2. As leser, starting an edit of Glanz
        ' and deleting it are each refused with one message, while an edit of Blitz is saved.
        Using h As New TestHost(UserName:="leser", SetupSql:=Firms)
            Dim f As ucVer_Firmen = OpenFirmen(h)
            f.dgFirmen.CurrentCell = f.dgFirmen.Rows(TestHost.RowOf(f.dgFirmen, "colFFirma", "Glanz")).Cells("colFFirma")
            ' BeginEdit on the current cell triggers the rights check, so the refusal appears
            ' before any text has changed.
            Dim d = Dialogs.Answer(Sub() f.dgFirmen.BeginEdit(False), "OK")
            Assert.Equal({"Keine Berechtigung zum Ändern der Daten dieser Firma!"}, d.Texts)
            d = Dialogs.Answer(Sub() TestHost.ClickCell(f.dgFirmen, "colFdelete", TestHost.RowOf(f.dgFirmen, "colFFirma", "Glanz")), "OK")
            Assert.Equal({"Keine Berechtigung zum Löschen dieser Firma!"}, d.Texts)
            TestHost.EditCell(f.dgFirmen, "colFFirma", TestHost.RowOf(f.dgFirmen, "colFFirma", "Blitz"), "Blitz Eigen")
            f.cmdSave.PerformClick()
            Assert.Equal(1L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA WHERE NAME='Blitz Eigen'"))
        End Using
    End Sub

    <Fact>
    Public Sub Konditionen_AddSelectPricesSaveDeleteAddMissingCategoriesClose()
        Using h As New TestHost(SetupSql:=Firms)
            Dim f As ucVer_Firmen = OpenFirmen(h)
            ' Conditions belong to the current firm row, so Glanz is made current before cmdCond
            ' opens ucVer_Cond inside the firm screen; Glanz has one condition.
            f.dgFirmen.CurrentCell = f.dgFirmen.Rows(TestHost.RowOf(f.dgFirmen, "colFFirma", "Glanz")).Cells("colFFirma")
            f.cmdCond.PerformClick()
            Dim c As ucVer_Cond = f.Controls.OfType(Of ucVer_Cond)().Single()
            Assert.Equal(1, c.dgCond.Rows.Count)

            c.txtCondName.Text = "Premium"
            c.txtPM2.Text = "4"
            ' A new condition gets one price row per category, each with the entered price. The
            ' setup has two categories, so two rows are written.
            Dim d = Dialogs.Answer(Sub() c.cmdAddCondition.PerformClick(), "OK")
            Assert.Equal({"Kondition erfolgreich angelegt!"}, d.Texts)
            Assert.Equal(2L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA_COND_KAT WHERE COND_ID=2 AND PM2='4'"))

            ' Making Premium current loads its two price rows into dgCondKat. cmdZuw applies the
            ' price box to them, and cmdKatSave stores 5 for both.
            c.dgCond.CurrentCell = c.dgCond.Rows(TestHost.RowOf(c.dgCond, "colName", "Premium")).Cells("colName")
            Assert.Equal(2, c.dgCondKat.Rows.Count)
            c.txtPM2.Text = "5"
            c.cmdZuw.PerformClick()
            c.cmdKatSave.PerformClick()
            Assert.Equal(2L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA_COND_KAT WHERE COND_ID=2 AND PM2='5'"))
            ' A price that is not a number is refused on saving, with a message naming the
            ' category. cmdKatCancel then brings back the stored 5.
            TestHost.EditCell(c.dgCondKat, "colPM2", TestHost.RowOf(c.dgCondKat, "colCKAt", "Büro"), "viel")
            d = Dialogs.Answer(Sub() c.cmdKatSave.PerformClick(), "OK")
            Assert.Equal({"Bitte geben Sie einen gültigen Preis ein. (Büro)"}, d.Texts)
            c.cmdKatCancel.PerformClick()
            Assert.Equal("5", c.dgCondKat.Rows(TestHost.RowOf(c.dgCondKat, "colCKAt", "Büro")).Cells("colPM2").Value)

            TestHost.EditCell(c.dgCond, "colName", TestHost.RowOf(c.dgCond, "colName", "Premium"), "Premium Plus")
            c.cmdSave.PerformClick()
            Assert.Equal(1L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA_COND WHERE NAME='Premium Plus'"))

            ' A category is added straight to the database after the condition exists.
            ' colKatNachziehen asks (Yes), adds the one missing price row and reports the count
            ' (OK), which gives three rows for condition 2.
            h.Db.ExcecuteNonQuery("INSERT INTO T_REINKAT (REINKAT_BEZ) VALUES ('Treppe')", Nothing)
            d = Dialogs.Answer(Sub() TestHost.ClickCell(c.dgCond, "colKatNachziehen", TestHost.RowOf(c.dgCond, "colName", "Premium Plus")), "Yes", "OK")
            Assert.Equal("Es wurden Kategorien (1) hinzugefügt", d.Texts(1))
            Assert.Equal(3L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA_COND_KAT WHERE COND_ID=2"))

            ' Deleting the condition stays pending until cmdSave. The save removes the condition
            ' with its price rows and leaves those of condition 1.
            Dialogs.Answer(Sub() TestHost.ClickCell(c.dgCond, "colDelete", TestHost.RowOf(c.dgCond, "colName", "Premium Plus")), "Yes")
            c.cmdSave.PerformClick()
            Assert.Equal(0L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA_COND WHERE ID=2"))
            Assert.Equal(0L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA_COND_KAT WHERE COND_ID=2"))
            Assert.Equal(2L, h.Scalar("SELECT COUNT(*) FROM T_REIN_FIRMA_COND_KAT WHERE COND_ID=1"))

            ' Closing the condition screen disposes it and shows the firm screen's panMain again.
            c.cmdClose.PerformClick()
            Assert.True(c.IsDisposed)
            Assert.True(f.panMain.Visible)
        End Using
    End Sub
    <Fact>
    Public Sub Kategorien_AddEditCancelDeleteRefusedWhileUsedDocumentsClose()
        Using h As New TestHost(SetupSql:=ZuweiReinTests.Data)
            h.Form.Plugin.cmdReinKat.PerformClick()
            Dim k As ucVer_Kat = h.Form.Plugin.panMain.Controls.OfType(Of ucVer_Kat)().Single()
            ' Adding opens FAddKat and then a confirmation. The handler fills in the form only
            ' when it is FAddKat and presses OK on both, so Texts(1) is the confirmation.
            Dim d = Dialogs.Handle(Sub(f)
                                       If TypeOf f Is FAddKat Then
                                           DirectCast(f, FAddKat).txtName.Text = "Treppe"
                                           DirectCast(f, FAddKat).txtDefinition.Text = "Stufen"
                                       End If
                                       Dialogs.Press(f, "OK")
                                   End Sub, Sub() k.cmdAddKat.PerformClick())
            Assert.Equal("Reinigungskategorie erfolgreich angelegt.", d.Texts(1))
            Assert.Equal("Stufen", h.Scalar("SELECT REINKAT_DEF FROM T_REINKAT WHERE REINKAT_BEZ='Treppe'"))
            Assert.Equal(3, k.dgKat.Rows.Count)

            TestHost.EditCell(k.dgKat, "colReinKat", TestHost.RowOf(k.dgKat, "colReinKat", "Treppe"), "Treppenhaus")
            ' The row is looked up by its new name, since the first edit has already changed it.
            ' M2PROSTD reads back as the Single 120.
            TestHost.EditCell(k.dgKat, "colM2ProStunde", TestHost.RowOf(k.dgKat, "colReinKat", "Treppenhaus"), "120")
            k.cmdSave.PerformClick()
            Assert.Equal(120.0F, h.Scalar("SELECT M2PROSTD FROM T_REINKAT WHERE REINKAT_BEZ='Treppenhaus'"))

            TestHost.EditCell(k.dgKat, "colReinKat", 0, "Falsch")
            k.cmdCancel.PerformClick()
            Assert.Equal("Büro", k.dgKat.Rows(0).Cells("colReinKat").Value)

            k.dgKat.CurrentCell = k.dgKat.Rows(TestHost.RowOf(k.dgKat, "colReinKat", "Büro")).Cells("colReinKat")
            ' Büro is refused with one message because it is still in use. Flur is deleted after
            ' Yes and OK, and Büro stays.
            d = Dialogs.Answer(Sub() k.cmdDeleteKat.PerformClick(), "OK")
            Assert.Equal({"Reinigungskategorie kann leider nicht gelöscht werden da Sie noch verwendet wird."}, d.Texts)
            k.dgKat.CurrentCell = k.dgKat.Rows(TestHost.RowOf(k.dgKat, "colReinKat", "Flur")).Cells("colReinKat")
            d = Dialogs.Answer(Sub() k.cmdDeleteKat.PerformClick(), "Yes", "OK")
            Assert.Equal(0L, h.Scalar("SELECT COUNT(*) FROM T_REINKAT WHERE REINKAT_BEZ='Flur'"))
            Assert.Equal(1L, h.Scalar("SELECT COUNT(*) FROM T_REINKAT WHERE REINKAT_BEZ='Büro'"))

            Assert.StartsWith("Dokumente zu 123456--1 (100/101)", Dialogs.ShownText("lblDoc", Sub() TestHost.ClickCell(k.dgKat, "colDoc", 0)))

            ' With an unsaved edit, closing asks once. No stores the edit and closes the screen.
            TestHost.EditCell(k.dgKat, "colReinKat", 0, "Büro neu")
            d = Dialogs.Answer(Sub() k.cmdClose.PerformClick(), "No")
            Assert.Single(d.Texts)
            Assert.True(k.IsDisposed)
            Assert.Equal(1L, h.Scalar("SELECT COUNT(*) FROM T_REINKAT WHERE REINKAT_BEZ='Büro neu'"))
        End Using
    End Sub

    <Fact>
    Public Sub Reinigungsbereiche_AddEditPersonDeleteDocumentsClose()
        Using h As New TestHost(SetupSql:=Firms)
            h.Form.Plugin.cmdReinBer.PerformClick()
            Dim r As ucVer_ReinBer = h.Form.Plugin.panMain.Controls.OfType(Of ucVer_ReinBer)().Single()
            ' The property and object boxes start at 123456 and 789, and the grid shows the one
            ' area of that object.
            Assert.Equal("123456", r.cmbLieg.SelectedValue)
            Assert.Equal("789", r.cmbObjekt.SelectedValue)
            Assert.Equal(1, r.dgReinBer.Rows.Count)

            ' A new area takes firm 1 and its condition 1, and is named after the firm, Glanz. It
            ' is stored for object 123456-789 with an area record holding that firm and condition.
            r.cmbFirma.SelectedValue = 1
            r.cmbCondition.SelectedValue = 1
            Dim d = Dialogs.Answer(Sub() r.cmdAddBer.PerformClick(), "OK")
            Assert.Equal({"Reinigungsbereich erfolgreich angelegt!"}, d.Texts)
            Assert.Equal(1L, h.Scalar("SELECT COUNT(*) FROM T_REINBER b JOIN T_REINBER_ZUSATZ z ON z.REINBER_ID=b.REINBER_ID WHERE b.REINBER_BEZ='Glanz' AND b.OBJ_KEY='123456-789' AND z.FIRMA_ID=1 AND z.COND_ID=1"))
            Assert.Equal(2, r.dgReinBer.Rows.Count)
            ' Sorting the grid's data view by name fixes the row order for the lookups by index
            ' that follow.
            DirectCast(r.dgReinBer.DataSource, DataTable).DefaultView.Sort = "REINBER_BEZ"

            Dim nord As Integer = TestHost.RowOf(r.dgReinBer, "colReinBer", "Nord")
            TestHost.EditCell(r.dgReinBer, "colReinBer", nord, "Süd")
            r.cmdCancel.PerformClick()
            Assert.Equal("Nord", r.dgReinBer.Rows(nord).Cells("colReinBer").Value)
            ' Nord is given firm 2. Checking P002 in the person dialog's list then shows that
            ' person's name in colPerson before saving, and the save stores P002 on area 1's
            ' record for firm 2.
            TestHost.EditCell(r.dgReinBer, "colFirma", nord, 2)
            Dialogs.Handle(Sub(f)
                               Dim list As CheckedListBox = f.Controls.Find("lstPersons", True).Single()
                               list.SetItemChecked(list.Items.Cast(Of KeyValuePair(Of String, String))().ToList().FindIndex(Function(p) p.Key = "P002"), True)
                               Dialogs.Press(f, "OK")
                           End Sub, Sub() TestHost.ClickCell(r.dgReinBer, "colPersonZuw", nord))
            Assert.Equal("Walter Wischer", r.dgReinBer.Rows(nord).Cells("colPerson").Value)
            r.cmdSave.PerformClick()
            Assert.Equal("P002", h.Scalar("SELECT PERS_ID FROM T_REINBER_ZUSATZ WHERE REINBER_ID=1 AND FIRMA_ID=2"))

            Assert.StartsWith("Dokumente zu 123456-789--1 (100/102)", Dialogs.ShownText("lblDoc", Sub() TestHost.ClickCell(r.dgReinBer, "colDoc", nord)))

            ' The deletion of Nord, confirmed with Yes, waits for cmdSave, which removes area 1
            ' together with its area record.
            Dialogs.Answer(Sub() TestHost.ClickCell(r.dgReinBer, "colDelete", nord), "Yes")
            r.cmdSave.PerformClick()
            Assert.Equal(0L, h.Scalar("SELECT COUNT(*) FROM T_REINBER WHERE REINBER_ID=1"))
            Assert.Equal(0L, h.Scalar("SELECT COUNT(*) FROM T_REINBER_ZUSATZ WHERE REINBER_ID=1"))

            r.cmdClose.PerformClick()
            Assert.True(r.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub Reinigungsbereiche_PropertiesWithoutReadRightAreNotOffered()
        ' A second property, 654321, is added together with an ixRight row that denies user 2
        ' reading and writing for that key. As leser, the property box lists only -1 and 123456,
        ' and leser can neither add areas nor edit the grid.
        Using h As New TestHost(UserName:="leser", SetupSql:="INSERT INTO fmsproject (RKV_KEY, NAME, CLASSID) VALUES ('654321', 'Andere', 2);" &
                                "INSERT INTO ixRight (USER_ID, CATEGORY, RKV_KEY, ALLOWREAD, ALLOWWRITE, GROUPLEVEL) VALUES (2, 'Reinigungsmanagement', '654321', FALSE, FALSE, 400);")
            h.Form.Plugin.cmdReinBer.PerformClick()
            Dim r As ucVer_ReinBer = h.Form.Plugin.panMain.Controls.OfType(Of ucVer_ReinBer)().Single()
            Assert.Equal({"-1", "123456"}, DirectCast(r.cmbLieg.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(x) CStr(x("LIEGID"))))
            Assert.False(r.cmdAddBer.Enabled)
            Assert.True(r.dgReinBer.ReadOnly)
        End Using
    End Sub

    <Fact>
    Public Sub Switching_WithUnsavedChangesAsksFirst()
        Using h As New TestHost(SetupSql:=Firms)
            Dim f As ucVer_Firmen = OpenFirmen(h)
            ' An unsaved edit makes the panel ask before opening another screen. No keeps the firm
            ' screen open, and Yes disposes it and places ucVer_Kat in panMain.
            TestHost.EditCell(f.dgFirmen, "colFFirma", 0, "Neu")
            Dim d = Dialogs.Answer(Sub() h.Form.Plugin.cmdReinKat.PerformClick(), "No")
            Assert.Single(d.Texts)
            Assert.False(f.IsDisposed)
            Dialogs.Answer(Sub() h.Form.Plugin.cmdReinKat.PerformClick(), "Yes")
            Assert.True(f.IsDisposed)
            Assert.Single(h.Form.Plugin.panMain.Controls.OfType(Of ucVer_Kat)())
        End Using
    End Sub
End Class
