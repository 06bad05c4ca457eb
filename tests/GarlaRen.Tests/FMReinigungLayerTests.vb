Imports ISH.BLL.Reinigung

''' <summary>Rules of the plug-in's data layer that the panel's jobs rest on.</summary>
Public Class FMReinigungLayerTests
    ''' <summary>
    ''' Checks two reads of FMReinigungLayer against the ZuweiReinTests.Data rows of a fresh
    ''' TestHost: which cleaning areas an object key is offered, and how room assignments read for
    ''' given further arguments.
    ''' </summary>
    <Fact>
    Public Sub PropertyWideAreasAreOfferedToEveryObjectOfTheProperty()
        Using h As New TestHost(SetupSql:=ZuweiReinTests.Data)
            ' Alle appears for both objects under 123456, while Nord appears only for 789. A key
            ' of the other property, 654321, gets no rows at all.
            Assert.Equal({"Alle", "Nord"}, FMReinigungLayer.GetReinigungsBereiche(h.Db, "123456-789").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("REINBER_BEZ"))))
            Assert.Equal({"Alle"}, FMReinigungLayer.GetReinigungsBereiche(h.Db, "123456-790").Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("REINBER_BEZ"))))
            Assert.Empty(FMReinigungLayer.GetReinigungsBereiche(h.Db, "654321-789").Rows)
        End Using
    End Sub

    <Fact>
    Public Sub RoomsWithoutAssignmentReadAsMinusOneWithoutVersion()
        Using h As New TestHost(SetupSql:=ZuweiReinTests.Data)
            ' The rooms are passed out of order but come back sorted by RKV_ID. Room 0001 reads
            ' category 1, while 0002 reads -1 with a null VersionId, the form a room without an
            ' assignment takes.
            Dim t As DataTable = FMReinigungLayer.GetReinigungZuweisung(h.Db, {"123456-789-001-0002", "123456-789-001-0001"}, 49, 1)
            Assert.Equal({"123456-789-001-0001", "123456-789-001-0002"}, t.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("RKV_ID"))))
            Assert.Equal(1, t.Rows(0)("REINKAT_ID"))
            Assert.Equal(-1, t.Rows(1)("REINKAT_ID"))
            Assert.True(IsDBNull(t.Rows(1)("VersionId")))
            ' Changing either the third or the fourth argument (47 instead of 49, or 2 instead of
            ' 1) makes room 0001 read -1 as well, so both arguments take part in the match.
            Assert.Equal(-1, FMReinigungLayer.GetReinigungZuweisung(h.Db, {"123456-789-001-0001"}, 47, 1).Rows(0)("REINKAT_ID"))
            Assert.Equal(-1, FMReinigungLayer.GetReinigungZuweisung(h.Db, {"123456-789-001-0001"}, 49, 2).Rows(0)("REINKAT_ID"))
        End Using
    End Sub
End Class
