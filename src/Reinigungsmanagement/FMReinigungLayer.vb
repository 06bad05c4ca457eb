Imports System.Data.Common
Imports ISH.XMLStructure

Namespace Global.ISH.BLL.Reinigung

    ''' <summary>
    ''' The plug-in's data layer for cleaning categories, areas and room assignments. Every member
    ''' opens the data source's connection itself where it needs one and leaves it as it found it.
    ''' </summary>
    Public Class FMReinigungLayer

        ''' <summary>
        ''' One row per room of QRR_RAUM with its assignment in the version where it has one. A room
        ''' without one has REINKAT_ID -1, no version and the empty date 01.01.1900, which the callers format.
        ''' </summary>
        Private Const AssignmentSelect As String =
            "SELECT r.RKV_ID, COALESCE(z.REINKAT_ID, -1) AS REINKAT_ID, k.REINKAT_BEZ, z.REINBER_ID, b.REINBER_BEZ, " &
            "z.RAUM_REIN_INT, z.RAUM_REIN_INT_EINHEIT, z.RAUM_REIN_INTN, z.RAUM_REIN_INTN_EINHEIT, z.RAUM_REIN_INTN_DAUER, " &
            "z.RAUM_REIN_INTN_DAUEREINHEIT, z.RAUM_REIN_INTN_BESCHREIBUNG, z.RAUM_REIN_AUFSCHLAG, z.RAUM_REIN_VERSTELLUNGSGRAD, " &
            "COALESCE(z.CHANGEDATE, @nodate) AS CHDAT, z.CHANGEUID AS CHUID, cu.FULLNAME AS CHNAME, cu.NAME AS CHUSER, " &
            "COALESCE(z.CREATEDATE, @nodate) AS CRDAT, z.CREATEUID AS CRUID, cr.FULLNAME AS CRNAME, v.ID AS VersionId, v.VERSION AS Version, v.NAME AS Name " &
            "FROM QRR_RAUM r LEFT JOIN T_RAUM_REINIGUNG z ON z.RKV_ID = r.RKV_ID AND z.VERSION_ID = @version{0} " &
            "LEFT JOIN T_REINKAT k ON k.REINKAT_ID = z.REINKAT_ID LEFT JOIN T_REINBER b ON b.REINBER_ID = z.REINBER_ID " &
            "LEFT JOIN ixUser cu ON cu.ID = z.CHANGEUID LEFT JOIN ixUser cr ON cr.ID = z.CREATEUID " &
            "LEFT JOIN FMVERSION v ON v.ID = z.VERSION_ID WHERE {1} ORDER BY r.RKV_ID"

        Private Shared ReadOnly NoDate As New DateTime(1900, 1, 1)

        ''' <summary>The columns SaveRein writes, in the order of its optional parameters.</summary>
        Private Shared ReadOnly SaveReinColumns() As String = {"REINKAT_ID", "RAUM_REIN_INT", "RAUM_REIN_INT_EINHEIT", "RAUM_REIN_INTN",
            "RAUM_REIN_INTN_EINHEIT", "RAUM_REIN_INTN_DAUER", "RAUM_REIN_INTN_DAUEREINHEIT", "RAUM_REIN_INTN_BESCHREIBUNG",
            "RAUM_REIN_AUFSCHLAG", "REINBER_ID", "RAUM_REIN_VERSTELLUNGSGRAD"}

#Region "Helpers"

        ''' <summary>
        ''' Runs one SELECT and returns its rows in a new DataTable; every read of this class goes
        ''' through here, while its writes go through ds.ExcecuteNonQuery.
        ''' </summary>
        Private Shared Function Query(ByVal ds As ISHDataSource, ByVal Sql As String, ByVal ParamArray Parameters() As DbParameter) As DataTable
            Dim table As New DataTable
            Using cmd As DbCommand = ds.Connection.CreateCommand()
                cmd.CommandText = Sql
                ' With no parameters passed, the ParamArray is an empty array and AddRange adds
                ' nothing, so plain queries such as GetReinCategories need none.
                cmd.Parameters.AddRange(Parameters)
                ' The adapter comes from the provider factory of the connection itself, so the
                ' same code fits whichever ADO.NET provider ds uses.
                Dim adapter As DbDataAdapter = DbProviderFactories.GetFactory(ds.Connection).CreateDataAdapter()
                adapter.SelectCommand = cmd
                ' Fill opens the connection when it is closed and closes it again afterwards,
                ' which is how these reads leave the connection as they found it; an open
                ' connection stays open.
                adapter.Fill(table)
            End Using
            Return table
        End Function

        ''' <summary>Named parameters @p0, @p1, ... for the values of an IN list.</summary>
        Private Shared Function InList(ByVal ds As ISHDataSource, ByVal Prefix As String, ByVal Values As IEnumerable(Of String), ByVal Parameters As List(Of DbParameter)) As String
            ' names.Count before the Add is the index of the next value, so for Prefix "r" and the
            ' values "A","B" the text is "(@r0,@r1)", and parameters r0 = "A" and r1 = "B" are
            ' appended to Parameters behind whatever the caller put there first.
            Dim names As New List(Of String)
            For Each v As String In Values
                names.Add("@" & Prefix & names.Count)
                ' After the Add, names.Count - 1 is again the index used in the name just built,
                ' so parameter and placeholder agree.
                Parameters.Add(ds.GetNewParameter(Prefix & (names.Count - 1), v))
            Next
            ' An empty Values gives "()" and adds no parameter.
            Return "(" & String.Join(",", names) & ")"
        End Function

        ''' <summary>
        ''' Nothing and the empty string both become DBNull.Value, so the column is written as NULL;
        ''' DBNull, whitespace and every other value pass unchanged.
        ''' </summary>
        Private Shared Function DbValue(ByVal Value As Object) As Object
            If Value Is Nothing OrElse (TypeOf Value Is String AndAlso CStr(Value) = String.Empty) Then Return DBNull.Value
            Return Value
        End Function

#End Region

#Region "Room assignments"

        ''' <summary>Every room of the floors in FloorIds (an SQL IN list such as 'a','b') in that version.</summary>
        Public Shared Function GetPublishAllInfo(ByVal ds As ISHDataSource, ByVal FloorIds As String, ByVal VersionID As Integer) As DataTable
            ' Both queries built from AssignmentSelect need @version and @nodate; the floor values
            ' are appended after them as f0, f1, and so on.
            Dim parameters As New List(Of DbParameter) From {ds.GetNewParameter("version", VersionID), ds.GetNewParameter("nodate", NoDate)}
            ' FloorIds arrives as quoted SQL text; each piece loses blanks and outer quotes and
            ' doubled quotes are undone, so "'a','b''c'" yields the values a and b'c, which then
            ' travel as parameters rather than as SQL text.
            Dim floors = FloorIds.Split(","c).Select(Function(f) f.Trim().Trim("'"c).Replace("''", "'"))
            ' {0} is empty here, so every row of the room in that version joins, whatever its
            ' trade, and a room with several such rows appears once per row; {1} keeps a room when
            ' the first 14 characters of its RKV_ID equal a floor value.
            Return Query(ds, String.Format(AssignmentSelect, "", "LEFT(r.RKV_ID, 14) IN " & InList(ds, "f", floors, parameters)), parameters.ToArray())
        End Function

        ''' <summary>The selected rooms with their assignment for that trade in that version.</summary>
        Public Shared Function GetReinigungZuweisung(ByVal ds As ISHDataSource, ByVal RKVIds() As String, ByVal GewerkID As Integer, ByVal VersionID As Integer) As DataTable
            ' Same leading parameters as GetPublishAllInfo, plus @gewerk for the extra join
            ' condition.
            Dim parameters As New List(Of DbParameter) From {ds.GetNewParameter("version", VersionID), ds.GetNewParameter("nodate", NoDate), ds.GetNewParameter("gewerk", GewerkID)}
            ' The trade test sits in the LEFT JOIN's ON clause rather than in the WHERE clause, so
            ' a selected room with no row for that trade still comes back, with REINKAT_ID -1,
            ' instead of dropping out.
            Return Query(ds, String.Format(AssignmentSelect, " AND z.GEWERK_ID = @gewerk", "r.RKV_ID IN " & InList(ds, "r", RKVIds, parameters)), parameters.ToArray())
        End Function

        Public Shared Function GetRowID(ByVal ds As ISHDataSource, ByVal VersionID As Integer, ByVal RKVId As String, ByVal GewerkID As Integer) As Integer
            Dim t As DataTable = Query(ds, "SELECT ID FROM T_RAUM_REINIGUNG WHERE VERSION_ID=@v AND RKV_ID=@r AND GEWERK_ID=@g",
                                       ds.GetNewParameter("v", VersionID), ds.GetNewParameter("r", RKVId), ds.GetNewParameter("g", GewerkID))
            ' Gives -1 when the room has no row for that version and trade, and the first row's ID
            ' when there are several; SaveRein and UpdateReinRow address a row by this ID, while
            ' InsertReinRow creates one.
            Return If(t.Rows.Count = 0, -1, CInt(t.Rows(0)("ID")))
        End Function

        Public Shared Sub InsertReinRow(ByVal ds As ISHDataSource, ByVal VersionID As Integer, ByVal RKVId As String, ByVal GewerkID As Integer,
                                        ByVal ReinKatId As Object, ByVal ReinInt As Object, ByVal ReinIntEinheit As Object, ByVal ReinIntN As Object,
                                        ByVal ReinIntNEinheit As Object, ByVal DauerN As Object, ByVal DauerNEinheit As Object, ByVal Beschreibung As Object,
                                        ByVal Aufschlag As Object, ByVal Verstellungsgrad As Object, ByVal ReinBerId As Object, ByVal UID As Integer)
            ' The values are ordered like SaveReinColumns, not like the parameters: ReinBerId
            ' comes before Verstellungsgrad, so index i names column SaveReinColumns(i) and
            ' placeholder @ci.
            Dim values() As Object = {ReinKatId, ReinInt, ReinIntEinheit, ReinIntN, ReinIntNEinheit, DauerN, DauerNEinheit, Beschreibung, Aufschlag, ReinBerId, Verstellungsgrad}
            ' One timestamp @now serves as both CREATEDATE and CHANGEDATE, and @uid as both users,
            ' so a new row starts with identical creation and change data.
            Dim parameters As New List(Of DbParameter) From {ds.GetNewParameter("v", VersionID), ds.GetNewParameter("r", RKVId),
                ds.GetNewParameter("g", GewerkID), ds.GetNewParameter("uid", UID), ds.GetNewParameter("now", Now)}
            For i As Integer = 0 To values.Length - 1
                ' Each value passes through DbValue, so Nothing or "" becomes NULL in the new row.
                parameters.Add(ds.GetNewParameter("c" & i, DbValue(values(i))))
            Next
            ' The column list and the placeholders @c0 to @c10 come from the same index range, so
            ' a new column needs an entry in SaveReinColumns and in values at the same position.
            ds.ExcecuteNonQuery("INSERT INTO T_RAUM_REINIGUNG (VERSION_ID, RKV_ID, GEWERK_ID, " & String.Join(", ", SaveReinColumns) &
                                ", CREATEDATE, CREATEUID, CHANGEDATE, CHANGEUID) VALUES (@v, @r, @g, " &
                                String.Join(", ", Enumerable.Range(0, values.Length).Select(Function(i) "@c" & i)) & ", @now, @uid, @now, @uid)", parameters.ToArray())
        End Sub

        Public Shared Sub UpdateReinRow(ByVal ds As ISHDataSource, ByVal VersionID As Integer, ByVal RKVId As String, ByVal GewerkID As Integer,
                                        ByVal ReinKatId As Object, ByVal ReinInt As Object, ByVal ReinIntEinheit As Object, ByVal ReinIntN As Object,
                                        ByVal ReinIntNEinheit As Object, ByVal DauerN As Object, ByVal DauerNEinheit As Object, ByVal Beschreibung As Object,
                                        ByVal Aufschlag As Object, ByVal Verstellungsgrad As Object, ByVal ReinBerId As Object, ByVal UID As Integer, ByVal RowID As Integer)
            ' Forwards to SaveRein by position, which addresses the row by RowID alone. A Nothing
            ' description becomes "" and a Nothing ReinBerId becomes DBNull, so both columns are
            ' always written, as NULL in those cases, while any other argument left Nothing keeps
            ' its stored value.
            SaveRein(ds, VersionID, RKVId, GewerkID, UID, RowID, ReinKatId, ReinInt, ReinIntEinheit, ReinIntN, ReinIntNEinheit, DauerN, DauerNEinheit,
                     If(Beschreibung, ""), Aufschlag, If(ReinBerId, DBNull.Value), Verstellungsgrad)
        End Sub

        ''' <summary>Writes only the fields given, and the changing user and date, into the row RowID.</summary>
        Public Shared Sub SaveRein(ByVal ds As ISHDataSource, ByVal VersionID As Integer, ByVal RKVId As String, ByVal GewerkID As Integer, ByVal UID As Integer, ByVal RowID As Integer,
                                   Optional ByVal ReinKatId As Object = Nothing, Optional ByVal ReinInt As Object = Nothing, Optional ByVal ReinIntEinheit As Object = Nothing,
                                   Optional ByVal ReinIntN As Object = Nothing, Optional ByVal ReinIntNEinheit As Object = Nothing, Optional ByVal DauerN As Object = Nothing,
                                   Optional ByVal DauerNEinheit As Object = Nothing, Optional ByVal Beschreibung As Object = Nothing, Optional ByVal Aufschlag As Object = Nothing,
                                   Optional ByVal ReinBerId As Object = Nothing, Optional ByVal Verstellungsgrad As Object = Nothing)
            ' Same positions as SaveReinColumns; a Nothing entry means leave that column
            ' unchanged, while DBNull or "" means set it to NULL through DbValue.
            Dim values() As Object = {ReinKatId, ReinInt, ReinIntEinheit, ReinIntN, ReinIntNEinheit, DauerN, DauerNEinheit, Beschreibung, Aufschlag, ReinBerId, Verstellungsgrad}
            ' The change date and user are written on every call, even when no field is given.
            Dim sets As New List(Of String) From {"CHANGEDATE=@now", "CHANGEUID=@uid"}
            Dim parameters As New List(Of DbParameter) From {ds.GetNewParameter("now", Now), ds.GetNewParameter("uid", UID), ds.GetNewParameter("id", RowID)}
            For i As Integer = 0 To values.Length - 1
                If values(i) IsNot Nothing Then
                    ' The placeholder keeps the column's index, so names may skip numbers: with
                    ' only ReinKatId and Aufschlag given the statement is "UPDATE T_RAUM_REINIGUNG
                    ' SET CHANGEDATE=@now, CHANGEUID=@uid, REINKAT_ID=@c0, RAUM_REIN_AUFSCHLAG=@c8
                    ' WHERE ID=@id".
                    sets.Add(SaveReinColumns(i) & "=@c" & i)
                    parameters.Add(ds.GetNewParameter("c" & i, DbValue(values(i))))
                End If
            Next
            ' A RowID that matches no row updates nothing, and this method returns no count to
            ' tell.
            ds.ExcecuteNonQuery("UPDATE T_RAUM_REINIGUNG SET " & String.Join(", ", sets) & " WHERE ID=@id", parameters.ToArray())
        End Sub

        ''' <summary>Removes the room's assignment in that version.</summary>
        Public Shared Sub DeleteReinRow(ByVal ds As ISHDataSource, ByVal VersionID As Integer, ByVal RKVId As String, ByVal GewerkID As Integer, ByVal UID As Integer)
            ' Removes every row matching version, room and trade, so the room's rows under other
            ' trades or versions remain.
            ds.ExcecuteNonQuery("DELETE FROM T_RAUM_REINIGUNG WHERE VERSION_ID=@v AND RKV_ID=@r AND GEWERK_ID=@g",
                                {ds.GetNewParameter("v", VersionID), ds.GetNewParameter("r", RKVId), ds.GetNewParameter("g", GewerkID)})
        End Sub

#End Region

#Region "Categories"

        ''' <summary>
        ''' The alias NAME and the order by name give a list ready for choosing;
        ''' GetAllReinCategories returns the full records ordered by id instead.
        ''' </summary>
        Public Shared Function GetReinCategories(ByVal ds As ISHDataSource) As DataTable
            Return Query(ds, "SELECT REINKAT_ID, REINKAT_BEZ AS NAME FROM T_REINKAT ORDER BY REINKAT_BEZ")
        End Function

        Public Shared Function GetAllReinCategories(ByVal ds As ISHDataSource) As DataTable
            Return Query(ds, "SELECT REINKAT_ID, REINKAT_BEZ, REINKAT_DEF, TAETIGKEITEN, M2PROSTD FROM T_REINKAT ORDER BY REINKAT_ID")
        End Function

        ''' <summary>
        ''' Only name and definition are written; the insert supplies no REINKAT_ID, TAETIGKEITEN or
        ''' M2PROSTD.
        ''' </summary>
        Public Shared Sub InsertReinKat(ByVal ds As ISHDataSource, ByVal Name As String, ByVal Definition As String)
            ds.ExcecuteNonQuery("INSERT INTO T_REINKAT (REINKAT_BEZ, REINKAT_DEF) VALUES (@bez, @def)",
                                {ds.GetNewParameter("bez", Name), ds.GetNewParameter("def", Definition)})
        End Sub

        Public Shared Sub UpdateReinKat(ByVal ds As ISHDataSource, ByVal ID As String, ByVal Name As String, ByVal Definition As String, ByVal Taetigkeiten As String, ByVal M2ProStd As String)
            ' Only M2ProStd goes through DbValue, so an empty value there becomes NULL while an
            ' empty name, definition or activity text stays empty text; the id is bound as the
            ' string given.
            ds.ExcecuteNonQuery("UPDATE T_REINKAT SET REINKAT_BEZ=@bez, REINKAT_DEF=@def, TAETIGKEITEN=@taet, M2PROSTD=@m2 WHERE REINKAT_ID=@id",
                                {ds.GetNewParameter("bez", Name), ds.GetNewParameter("def", Definition), ds.GetNewParameter("taet", Taetigkeiten),
                                 ds.GetNewParameter("m2", DbValue(M2ProStd)), ds.GetNewParameter("id", ID)})
        End Sub

        Public Shared Sub DeleteReinKat(ByVal ds As ISHDataSource, ByVal ID As Integer)
            ' Deletes whether or not the category is in use; IsReinKatUsed is the separate check
            ' for assignments that still point at it.
            ds.ExcecuteNonQuery("DELETE FROM T_REINKAT WHERE REINKAT_ID=@id", {ds.GetNewParameter("id", ID)})
        End Sub

        ''' <summary>True when a room assignment uses the category.</summary>
        Public Shared Function IsReinKatUsed(ByVal ds As ISHDataSource, ByVal ID As Integer) As Boolean
            ' Looks across all versions and trades.
            Return Query(ds, "SELECT ID FROM T_RAUM_REINIGUNG WHERE REINKAT_ID=@id", ds.GetNewParameter("id", ID)).Rows.Count > 0
        End Function

#End Region

#Region "Cleaning areas"

        ''' <summary>The areas of the object and those of its property stored under LiegId-000.</summary>
        Public Shared Function GetReinigungsBereiche(ByVal ds As ISHDataSource, ByVal ObjKey As String) As DataTable
            ' The second key is the object key's first six characters plus "-000", so for
            ' "ABC123-045" the areas under "ABC123-045" and under "ABC123-000" come back together;
            ' a key shorter than six characters makes Substring throw.
            Return Query(ds, "SELECT REINBER_ID, REINBER_BEZ FROM T_REINBER WHERE OBJ_KEY=@obj OR OBJ_KEY=@all ORDER BY REINBER_BEZ",
                         ds.GetNewParameter("obj", ObjKey), ds.GetNewParameter("all", ObjKey.Substring(0, 6) & "-000"))
        End Function

        ''' <summary>The areas stored under the key, with their extra record and the names of their persons.</summary>
        Public Shared Function GetReinBers(ByVal ds As ISHDataSource, ByVal ObjKey As String) As DataTable
            ' The LEFT JOIN keeps areas without an extra record; their FIRMA_ID, COND_ID and
            ' PERS_ID are then DBNull.
            Dim table As DataTable = Query(ds, "SELECT b.REINBER_ID, b.REINBER_BEZ, z.FIRMA_ID, z.COND_ID, z.PERS_ID FROM T_REINBER b " &
                                               "LEFT JOIN T_REINBER_ZUSATZ z ON z.REINBER_ID = b.REINBER_ID WHERE b.OBJ_KEY=@obj ORDER BY b.REINBER_ID",
                                           ds.GetNewParameter("obj", ObjKey))
            ' All persons are loaded once into a map from PNR to name; a PNR that occurs twice
            ' keeps the last name read.
            Dim persons As New Dictionary(Of String, String)
            For Each p As DataRow In Query(ds, "SELECT PNR, NAME FROM T_FMS_PERSON").Rows
                persons(CStr(p("PNR"))) = CStr(p("NAME"))
            Next
            table.Columns.Add("PersonZuw", GetType(String))
            For Each r As DataRow In table.Rows
                ' PERS_ID holds comma-separated PNRs; each one found in the map becomes its name
                ' and unknown ones are dropped, so "7,9,12" with 7 named A and 12 named C gives
                ' "A, C". DBNull turns into an empty text, and no blanks are trimmed, so " 9" does
                ' not match "9".
                r("PersonZuw") = String.Join(", ", r("PERS_ID").ToString().Split(","c).Where(Function(n) persons.ContainsKey(n)).Select(Function(n) persons(n)))
            Next
            ' Marks the rows unchanged again after PersonZuw was filled, so RowState reflects only
            ' edits made afterwards.
            table.AcceptChanges()
            Return table
        End Function

        Public Shared Function GetNewReinigungsbereichID(ByVal ds As ISHDataSource) As Integer
            ' MAX + 1 over all areas, and 1 for an empty table; nothing is written here, and
            ' InsertUpdateReinigunsBereich with IsNew inserts this id explicitly.
            Return CInt(Query(ds, "SELECT COALESCE(MAX(REINBER_ID), 0) + 1 AS ID FROM T_REINBER").Rows(0)("ID"))
        End Function

        Public Shared Sub InsertUpdateReinigunsBereich(ByVal ds As ISHDataSource, ByVal IsNew As Boolean, ByVal ReinBerId As Object, ByVal Bezeichnung As String, ByVal ObjKey As String)
            ' Both statements take the same three parameters, so IsNew only picks the statement;
            ' an update can also move the area to another ObjKey, and ReinBerId is bound as given,
            ' without DbValue.
            ds.ExcecuteNonQuery(If(IsNew, "INSERT INTO T_REINBER (REINBER_BEZ, OBJ_KEY, REINBER_ID) VALUES (@bez, @obj, @id)",
                                          "UPDATE T_REINBER SET REINBER_BEZ=@bez, OBJ_KEY=@obj WHERE REINBER_ID=@id"),
                                {ds.GetNewParameter("bez", Bezeichnung), ds.GetNewParameter("obj", ObjKey), ds.GetNewParameter("id", ReinBerId)})
        End Sub

        Public Shared Sub InsertUpdateReinigungsBereichZusatz(ByVal ds As ISHDataSource, ByVal IsNew As Boolean, ByVal ReinBerId As Object, ByVal FirmaId As Object, ByVal CondId As Object, ByVal PersId As Object)
            ' IsNew has to match whether the extra record exists, which
            ' CheckReinigungsBereichZusatzExist answers; firm, condition and persons go through
            ' DbValue, so Nothing or "" clears them to NULL.
            ds.ExcecuteNonQuery(If(IsNew, "INSERT INTO T_REINBER_ZUSATZ (FIRMA_ID, COND_ID, PERS_ID, REINBER_ID) VALUES (@firma, @cond, @pers, @id)",
                                          "UPDATE T_REINBER_ZUSATZ SET FIRMA_ID=@firma, COND_ID=@cond, PERS_ID=@pers WHERE REINBER_ID=@id"),
                                {ds.GetNewParameter("firma", DbValue(FirmaId)), ds.GetNewParameter("cond", DbValue(CondId)),
                                 ds.GetNewParameter("pers", DbValue(PersId)), ds.GetNewParameter("id", ReinBerId)})
        End Sub

        Public Shared Function CheckReinigungsBereichZusatzExist(ByVal ds As ISHDataSource, ByVal ReinBerId As Object) As Boolean
            Return Query(ds, "SELECT ID FROM T_REINBER_ZUSATZ WHERE REINBER_ID=@id", ds.GetNewParameter("id", ReinBerId)).Rows.Count > 0
        End Function

        Public Shared Sub DeleteReinigungsbereich(ByVal ds As ISHDataSource, ByVal ReinBerId As Object)
            ' Removes only the area row; its extra record goes with DeleteReinigungsbereichZusatz.
            ds.ExcecuteNonQuery("DELETE FROM T_REINBER WHERE REINBER_ID=@id", {ds.GetNewParameter("id", ReinBerId)})
        End Sub

        Public Shared Sub DeleteReinigungsbereichZusatz(ByVal ds As ISHDataSource, ByVal ReinBerId As Object)
            ds.ExcecuteNonQuery("DELETE FROM T_REINBER_ZUSATZ WHERE REINBER_ID=@id", {ds.GetNewParameter("id", ReinBerId)})
        End Sub

#End Region

    End Class

    ''' <summary>The compared fields of one room's assignment, as text so that DBNull compares too.</summary>
    Public Class ReinigungRow
        ''' <summary>
        ''' Each field goes through ToString, so DBNull becomes "" and equals an empty text, and
        ''' numbers compare in their text form under the current culture. The row needs all eleven
        ''' columns SaveReinColumns names, as AssignmentSelect rows have, or the indexer throws; a
        ''' room without an assignment gives ReinKatId "-1".
        ''' </summary>
        Public Sub New(ByVal Row As DataRow)
            ReinBerId = Row("REINBER_ID").ToString()
            ReinKatId = Row("REINKAT_ID").ToString()
            ReinInt = Row("RAUM_REIN_INT").ToString()
            ReinIntEin = Row("RAUM_REIN_INT_EINHEIT").ToString()
            ReinIntN = Row("RAUM_REIN_INTN").ToString()
            ReinIntNEin = Row("RAUM_REIN_INTN_EINHEIT").ToString()
            ReinDauerN = Row("RAUM_REIN_INTN_DAUER").ToString()
            ReinDauerNEin = Row("RAUM_REIN_INTN_DAUEREINHEIT").ToString()
            Aufschalg = Row("RAUM_REIN_AUFSCHLAG").ToString()
            Verstellungsgrad = Row("RAUM_REIN_VERSTELLUNGSGRAD").ToString()
            NebenBeschreibung = Row("RAUM_REIN_INTN_BESCHREIBUNG").ToString()
        End Sub

        ''' <summary>
        ''' Set only in the constructor, so a ReinigungRow keeps the values the row had when it was
        ''' built.
        ''' </summary>
        Public ReadOnly Property ReinBerId As String
        Public ReadOnly Property ReinKatId As String
        Public ReadOnly Property ReinInt As String
        Public ReadOnly Property ReinIntEin As String
        Public ReadOnly Property ReinIntN As String
        Public ReadOnly Property ReinIntNEin As String
        Public ReadOnly Property ReinDauerN As String
        Public ReadOnly Property ReinDauerNEin As String
        Public ReadOnly Property Aufschalg As String
        Public ReadOnly Property Verstellungsgrad As String
        Public ReadOnly Property NebenBeschreibung As String
    End Class

End Namespace
