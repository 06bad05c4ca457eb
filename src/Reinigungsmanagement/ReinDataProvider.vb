' Publishes cleaning-assignment data for rooms to a plug-in manager as named string properties per
' room key, after reading it from a data source. PublishAll is the entry point for a document: it
' collects the document's floor ids, finds for each floor the version rows flagged BESTAND, and
' calls PublishAllInternal once per such version. PublishAllInternal checks the version and the
' read permission, queries all rows for the floor ids and hands them to PublishData(IList).
' PublishData turns each row into a property dictionary and publishes it under the row's RKV_ID.
' The instance keeps the last queried table so that a later call can first withdraw the keys it
' published before.
Imports ISH
Imports ISH.PlugInLib
Imports ISH.XMLStructure
Imports ISH.BLL
Imports log4net


Namespace Reinigungsmanagement

    ''' <summary>
    ''' Implementierung des IElementsDataProvider. Publiziert die Daten zu den Reinigungs Zuweisungen.
    ''' </summary>
    Public Class ReinDataProvider
        Implements ISH.XMLStructure.IElementsDataProvider

        ''' <summary>
        ''' Shown to consumers as the REINZuweisung value: "Ja" when the row's REINKAT_ID is above
        ''' -1, otherwise ReinZuwNein.
        ''' </summary>
        Private Const ReinZuwJa As String = "Ja"
        Private Const ReinZuwNein As String = "Nein"
        Private Const ReinZuwDateND As String = "**ND**"
        Private Const ReinZuwUserND As String = "**ND**"
        ''' <summary>
        ''' Date pattern for the change and creation dates, so a date of 5 March 2019 becomes
        ''' "05.03.2019".
        ''' </summary>
        Private Const ReinZuwDateFormat As String = "dd.MM.yyyy"

        'Security check
        Private Const ReinCategory As String = "Reinigungsmanagement"

        ''' <summary>
        ''' Target of every publish call; set only by the two-argument constructor, so publishing
        ''' needs that constructor.
        ''' </summary>
        Private m_PManager As PlugInManager
        ''' <summary>
        ''' Source for the floor, version and cleaning queries; opened and closed around the main
        ''' query in PublishAllInternal.
        ''' </summary>
        Private m_ds As ISHDataSource
        ''' <summary>
        ''' Writes the debug traces of the parameters, the document path and the security policy.
        ''' </summary>
        Private m_Log As ILog = LogManager.GetLogger(GetType(ReinDataProvider))


        ''' <summary>
        ''' Leaves m_PManager and m_ds as Nothing, so any publish on such an instance fails inside
        ''' the Try blocks and is only logged.
        ''' </summary>
        Sub New()
            'for .net PlugIns we'll need a parameterless constructor
        End Sub

        ''' <summary>
        ''' Stores the plug-in manager and data source that all publishing and querying below uses.
        ''' </summary>
        Sub New(ByVal PManager As PlugInManager, ByVal ds As ISHDataSource)
            'your constructor, m_Log not necessary, is not currently used in UI Plug-Ins
            m_PManager = PManager
            m_ds = ds

        End Sub

#Region "IElementsDataProvider implementation"

        ''' <summary>
        ''' Name of the data provider
        ''' </summary>
        ReadOnly Property Name() As String Implements ISH.XMLStructure.IElementsDataProvider.Name
            Get
                ' Fixed identifier for this provider.
                Name = "REINManData"
            End Get
        End Property

        ReadOnly Property ProvidedName() As String Implements ISH.XMLStructure.IElementsDataProvider.ProvidedName
            Get
                ' Returns the category "Reinigungsmanagement", the same value used as category of
                ' every published property and for the security lookup.
                ProvidedName = ReinCategory
            End Get
        End Property

        Public ReadOnly Property ProvidedName2() As String Implements ISH.XMLStructure.IElementsDataProvider.ProvidedName2
            Get
                ' The second and third provided names are empty strings.
                ProvidedName2 = String.Empty
            End Get
        End Property

        Public ReadOnly Property ProvidedName3() As String Implements ISH.XMLStructure.IElementsDataProvider.ProvidedName3
            Get
                ProvidedName3 = String.Empty
            End Get
        End Property

        ''' <summary>
        ''' Publishes all rows of one version for the given floor ids. ClearPrevData decides whether
        ''' the keys from the previous query are withdrawn first; GesId may be empty, in which case
        ''' the floor ids come from Common.ObjectKeyProvider.
        ''' </summary>
        Friend Sub PublishAllInternal(VersionID As Integer, AllowRead As Boolean, Optional ClearPrevData As Boolean = True, Optional GesId As String = "")
            ' Static local in an instance method, so it lives per instance and survives between
            ' calls; it holds the table of the last successful query and is the only record of
            ' which keys were published.
            Static _lastData As DataTable = Nothing
            Try

                ' Traces all four parameters before any work, so a failing call can be matched
                ' with its input in the log.
                m_Log.Debug(String.Format("ReinDataProvider - VersionID: {0}, AllowRead: {1}, ClearPrevData: {2}, GesId: {3}",
                                        VersionID, AllowRead, ClearPrevData, GesId))

                ' Withdraws each key from the last table by publishing it with Nothing as
                ' properties to the same target PublishData uses. PublishAll passes False, so the
                ' floors of one document add up instead of each floor wiping the one before.
                If ClearPrevData AndAlso _lastData IsNot Nothing Then
                    For Each r As DataRow In _lastData.Rows
                        m_PManager.PublishInformation("GarlaRen.DRARALIODataCollector", "REINMan", CStr(r("RKV_ID")), Nothing)
                    Next
                End If

                ' A VersionID of -1 or lower skips the query and both follow-up notifications;
                ' clearing above still happens.
                If VersionID > -1 Then

                    ' Without a given floor id, the full list of floor ids from ObjectKeyProvider
                    ' is taken, already in the form used for an SQL IN list.
                    If GesId = String.Empty Then
                        GesId = Common.ObjectKeyProvider.GetFloorIds_FromROOMs_SQLIn
                    End If
                    ' Wraps a bare id in single quotes, so "ABC123" becomes "'ABC123'"; a value
                    ' that already starts with a quote, as a prepared list does, is left as it is.
                    If Not (GesId.StartsWith("'")) Then
                        GesId = "'" & GesId & "'"
                    End If

                    If Not (GesId = String.Empty) Then


                        ' Without read permission nothing is queried, _lastData keeps the older
                        ' table and the notifications below are still sent.
                        If AllowRead = True Then
                            ' The connection is opened only around the query and the publishing;
                            ' if either throws, the Catch closes it.
                            m_ds.OpenConnection()
                            Dim AllData As DataTable = Reinigung.FMReinigungLayer.GetPublishAllInfo(m_ds, GesId, VersionID)
                            ' Stored before publishing, so the next clearing call knows these keys
                            ' even if publishing fails part way.
                            _lastData = AllData
                            ' DataTable.Select() with no filter returns all rows as a DataRow
                            ' array, which PublishData(IList) walks.
                            PublishData(AllData.Select)
                            m_ds.CloseConnection()
                        End If

                    End If


                    ' After the data, publishes with no key and no properties to
                    ' "Eigenschaftenfärbung" and then "Beschriften" under "REINMan", once per
                    ' valid version.
                    m_PManager.PublishInformation("Eigenschaftenfärbung", "REINMan", Nothing, Nothing)

                    m_PManager.PublishInformation("Beschriften", "REINMan", Nothing, Nothing)

                End If


            Catch ex As Exception
                ' Closes the connection when the error came between opening and closing in the
                ' query step; the check only guards against a missing data source.
                If Not m_ds Is Nothing Then
                    m_ds.CloseConnection()
                End If

                ' Errors are logged and not rethrown, so callers such as PublishAll continue with
                ' their next version or floor.
                LogHandler.LogError(GetType(ReinDataProvider), "Fehler beim publizieren der Daten Reinigungsmanagement.", ex)
            End Try
        End Sub

        ''' <summary>
        ''' There is no Return statement, so the function always yields 0.
        ''' </summary>
        Public Function PublishAll(ByVal Doc As XMLDocument.XMLDoc) As Integer Implements ISH.XMLStructure.IElementsDataProvider.PublishAll
            Try
                ' One id per floor found in the document's rooms; Nothing means no floors and
                ' nothing is published.
                Dim aFloorIds() As String = Common.ObjectKeyProvider.GetFloorIds_FromROOMs_Arr(Doc)
                m_Log.Debug($"ReinDataProvider - Doc: {Doc.XMLPath}")
                If Not aFloorIds Is Nothing Then

                    For Each aFloorId In aFloorIds

                        ' Version rows are looked up by the first six characters of the floor id,
                        ' so an id shorter than six characters throws and ends the loop through
                        ' the Catch.
                        Dim dt As DataTable = FMVersionLayer.GetVersionBestandByBerIdAndRKVId(m_ds, 5, aFloorId.Substring(0, 6))
                        ' The security policy is looked up per floor for the cleaning category,
                        ' and its AllowRead decides for all versions of that floor whether data is
                        ' read.
                        Dim CurSecPol = LROOESecurityProvider.GetInheritedSecPolicyProjectDependend(ReinCategory, aFloorId)

                        m_Log.Debug($"ReinDataProvider - Doc Policy: {CurSecPol.ToString}")

                        ' Each row whose BESTAND is True triggers one PublishAllInternal call,
                        ' with clearing off and the floor id as GesId, so a floor with two such
                        ' versions is queried and published twice.
                        For Each dr As DataRow In dt.Rows
                            ' DBNull is filtered out first, because the late-bound comparison with
                            ' True below cannot handle it.
                            If Not (IsDBNull(dr("BESTAND"))) Then
                                If dr("BESTAND") = True Then
                                    PublishAllInternal(CInt(dr("ID")), CurSecPol.AllowRead, False, aFloorId)
                                End If
                            End If
                        Next

                    Next
                End If

            Catch ex As Exception
                ' Any error ends the whole loop, so the floors after the failing one are not
                ' published.
                LogHandler.LogError(GetType(ReinDataProvider), "Fehler beim publizieren der Daten Reinigungsmanagement.", ex)
            End Try
        End Function

        Public Function PublishData(ByVal Doc As XMLDocument.XMLDoc) As Integer Implements ISH.XMLStructure.IElementsDataProvider.PublishData

        End Function

        ''' <summary>
        ''' Turns each item, which must be a DataRow, into a property dictionary and publishes it
        ''' under its RKV_ID; a row that lacks one of the columns read here throws and stops the
        ''' remaining rows.
        ''' </summary>
        Public Function PublishData(ByVal data As IList) As Integer Implements ISH.XMLStructure.IElementsDataProvider.PublishData

            ' Marker shown for every cleaning field of a row without a category name.
            Const RemarkNoData As String = "**ND**"

            Try

                Dim keyname As String
                Dim elementproperties As Dictionary(Of String, ISH.PropertyValue)
                Dim PropVal As ISH.PropertyValue

                For Each row As DataRow In data
                    ' RKV_ID is the published key and the same column the clearing loop in
                    ' PublishAllInternal withdraws.
                    keyname = CType(row.Item("RKV_ID"), String)

                    ' A new dictionary for each row, because the one handed to PublishInformation
                    ' must not be filled again by the next row. Each property has a name, value,
                    ' caption, category, empty string and type; the name is the dictionary key.
                    elementproperties = New Dictionary(Of String, ISH.PropertyValue)

                    'Zuweisungsdatum 21_809, 22_919
                    PropVal = New PropertyValue("REINChangedt", _
                                           Format(row.Item("CHDAT"), ReinZuwDateFormat), _
                                           "Zuweisung am", _
                                           ReinCategory, _
                                           "", _
                                           GetType(String).FullName)
                    ' Dictionary.Add throws on a repeated name, so every property name must be
                    ' used once per row in each branch.
                    elementproperties.Add(PropVal.Name, PropVal)

                    'Zuweisung von 21_809, 22_919
                    PropVal = New PropertyValue("REINChangeUser", _
                                           row.Item("CHNAME") & " (" & row.Item("CHUID") & ")", _
                                           "Zuweisung von", _
                                           ReinCategory, _
                                           "", _
                                           GetType(String).FullName)
                    ' The user is shown as name and id in parentheses, for example CHNAME "Name"
                    ' and CHUID "42" give "Name (42)"; the creation user below follows the same
                    ' pattern.
                    elementproperties.Add(PropVal.Name, PropVal)

                    'Erstzuweisungsdatum 21_809, 22_919
                    PropVal = New PropertyValue("REINCreatedt", _
                                           Format(row.Item("CRDAT"), ReinZuwDateFormat), _
                                           "Erstzuweisung am", _
                                           ReinCategory, _
                                           "", _
                                           GetType(String).FullName)
                    elementproperties.Add(PropVal.Name, PropVal)

                    'Erstzuweisung von 21_809, 22_919
                    PropVal = New PropertyValue("REINCreateUser", _
                                           row.Item("CRNAME") & " (" & row.Item("CRUID") & ")", _
                                           "Erstzuweisung von", _
                                           ReinCategory, _
                                           "", _
                                           GetType(String).FullName)
                    ' The creation date above uses the same date format as the change date.
                    elementproperties.Add(PropVal.Name, PropVal)

                    'Zuweisung 24_202
                    PropVal = New PropertyValue("REINZuweisung", _
                                           IIf(row.Item("REINKAT_ID") > -1, ReinZuwJa, ReinZuwNein), _
                                           "Zugewiesen", _
                                           ReinCategory, _
                                           "", _
                                           GetType(String).FullName)
                    ' IIf compares REINKAT_ID above -1, so -1 (no category) gives "Nein" and 0 or
                    ' more gives "Ja"; a DBNull there would throw on comparison.
                    elementproperties.Add(PropVal.Name, PropVal)

                    'Bereich 21_809, 22_919


                    If IsDBNull(row.Item("REINKAT_BEZ")) Then
                        ' A null REINKAT_BEZ means no category name, and then all nine cleaning
                        ' fields get the no-data marker instead of column values.
                        PropVal = New PropertyValue("REINBer", _
                                           RemarkNoData, _
                                           "Bereich", _
                                           ReinCategory, _
                                           "", _
                                           GetType(String).FullName)
                        ' The same nine names are used in both branches, so a consumer always
                        ' finds each property whatever the branch.
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Kategorie 21_809, 22_919
                        PropVal = New PropertyValue("REINKat", _
                                               RemarkNoData, _
                                               "Kategorie", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Intervall 21_809, 22_919
                        PropVal = New PropertyValue("REINInt", _
                                               RemarkNoData, _
                                               "Intervall", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Einheit 21_809, 22_919
                        PropVal = New PropertyValue("REINIntEinheit", _
                                               RemarkNoData, _
                                               "Einheit", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        ' The unit is published on its own here and also inside the interval text
                        ' in the other branch.
                        elementproperties.Add(PropVal.Name, PropVal)


                        'Nebenreinigungintervall 21_809, 22_919
                        PropVal = New PropertyValue("REINNebenIntervall", _
                                               RemarkNoData, _
                                               "Nebenreinigungintervall", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Nebenreinigungsdauer 21_809, 22_919
                        PropVal = New PropertyValue("REINNebenDauer", _
                                               RemarkNoData, _
                                               "Nebenreinigungsdauer", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Nebenreinigung 21_809, 22_919
                        PropVal = New PropertyValue("REINNebenreinigung", _
                                               RemarkNoData, _
                                               "Nebenreinigung", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Zuschlag 21_809, 22_919
                        PropVal = New PropertyValue("REINNebenZuschlag", _
                                               RemarkNoData, _
                                               "Zuschlag", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Verstellungsgrad 21_809, 22_919
                        PropVal = New PropertyValue("REINNebenVerstellungsgrad", _
                                               RemarkNoData, _
                                               "Verstellungsgrad", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)



                    Else


                        'Bereich 21_809, 22_919
                        PropVal = New PropertyValue("REINBer", _
                                               row.Item("REINBER_BEZ").ToString, _
                                               "Bereich", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        ' In this branch the area name comes from REINBER_BEZ, while the branch
                        ' itself is chosen by REINKAT_BEZ.
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Kategorie 21_809, 22_919
                        PropVal = New PropertyValue("REINKat", _
                                               row.Item("REINKAT_BEZ").ToString, _
                                               "Kategorie", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Intervall 21_809, 22_919
                        PropVal = New PropertyValue("REINInt", _
                                               row.Item("RAUM_REIN_INT").ToString & "x" & row.Item("RAUM_REIN_INT_EINHEIT").ToString, _
                                               "Intervall", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        ' The interval joins count and unit with an "x", for example 2 and "Woche"
                        ' give "2xWoche"; ToString turns a DBNull into an empty string, giving "x"
                        ' alone.
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Einheit 21_809, 22_919
                        PropVal = New PropertyValue("REINIntEinheit", _
                                               row.Item("RAUM_REIN_INT_EINHEIT").ToString, _
                                               "Einheit", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Nebenreinigungintervall 21_809, 22_919
                        PropVal = New PropertyValue("REINNebenIntervall", _
                                               row.Item("RAUM_REIN_INTN").ToString & "x" & row.Item("RAUM_REIN_INTN_EINHEIT").ToString, _
                                               "Nebenreinigungintervall", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        ' The secondary interval follows the same count "x" unit pattern as the
                        ' main interval.
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Nebenreinigungsdauer 21_809, 22_919
                        PropVal = New PropertyValue("REINNebenDauer", _
                                               row.Item("RAUM_REIN_INTN_DAUER").ToString & " " & row.Item("RAUM_REIN_INTN_DAUEREINHEIT").ToString, _
                                               "Nebenreinigungsdauer", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        ' The duration joins value and unit with a space, for example 15 and "min"
                        ' give "15 min".
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Nebenreinigung 21_809, 22_919
                        PropVal = New PropertyValue("REINNebenreinigung", _
                                               row.Item("RAUM_REIN_INTN_BESCHREIBUNG").ToString, _
                                               "Nebenreinigung", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Zuschlag 21_809, 22_919
                        PropVal = New PropertyValue("REINNebenZuschlag", _
                                               row.Item("RAUM_REIN_AUFSCHLAG").ToString & "%", _
                                               "Zuschlag", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        ' Surcharge and the degree below get a percent sign, so 10 becomes "10%",
                        ' or just "%" for a DBNull value.
                        elementproperties.Add(PropVal.Name, PropVal)

                        'Verstellungsgrad 21_809, 22_919
                        PropVal = New PropertyValue("REINNebenVerstellungsgrad", _
                                               row.Item("RAUM_REIN_Verstellungsgrad").ToString & "%", _
                                               "Verstellungsgrad", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                    End If

                    ' The three version properties are added only when the row has a version id;
                    ' rows without one are published without them.
                    If Not IsDBNull(row.Item("VersionId")) Then
                        'Version 21_809, 22_919
                        PropVal = New PropertyValue("REINVersion", _
                                               row.Item("Version").ToString(), _
                                               "Version", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                        'VersionName 21_809, 22_919
                        PropVal = New PropertyValue("REINVersName", _
                                               row.Item("Name").ToString(), _
                                               "Versionsname", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)

                        'VersionId 21_809, 22_919
                        PropVal = New PropertyValue("REINVersID", _
                                               row.Item("VersionID").ToString(), _
                                               "Versions-Id", _
                                               ReinCategory, _
                                               "", _
                                               GetType(String).FullName)
                        elementproperties.Add(PropVal.Name, PropVal)
                    End If

                    ' Publishes the finished dictionary under the row's key, with the same target
                    ' and "REINMan" as the withdrawal in PublishAllInternal.
                    m_PManager.PublishInformation("GarlaRen.DRARALIODataCollector", "REINMan", keyname, elementproperties)

                Next

                ' Sent once after all rows; when called from PublishAllInternal, that method sends
                ' the same notice again afterwards.
                m_PManager.PublishInformation("Eigenschaftenfärbung", "REINMan", Nothing, Nothing)

            Catch ex As Exception
                LogHandler.LogError(GetType(ReinDataProvider), "Fehler beim publizieren der Daten Reinigungsmanagement.", ex)
            End Try
        End Function

        ''' <summary>
        ''' Queries data in this data provider
        ''' </summary>
        ''' <param name="Doc">Query this document</param>
        Public Function QueryData(ByVal Doc As XMLDocument.XMLDoc) As Object Implements ISH.XMLStructure.IElementsDataProvider.QueryData

        End Function

        ''' <summary>
        ''' These flags tell which members of the interface this provider handles: PublishAll and
        ''' PublishData by document are marked as supported, publishing by data and querying are
        ''' not.
        ''' </summary>
        Public ReadOnly Property SupportsPublishDataByData() As Boolean Implements ISH.XMLStructure.IElementsDataProvider.SupportsPublishDataByData
            Get
                Return False
            End Get
        End Property

        Public ReadOnly Property SupportsPublishDataByDoc() As Boolean Implements ISH.XMLStructure.IElementsDataProvider.SupportsPublishDataByDoc
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property SupportsPublishAll() As Boolean Implements ISH.XMLStructure.IElementsDataProvider.SupportsPublishAll
            Get
                Return True
            End Get
        End Property

        Public ReadOnly Property SupportsQuery() As Boolean Implements ISH.XMLStructure.IElementsDataProvider.SupportsQuery
            Get
                Return False
            End Get
        End Property

#End Region
    End Class

End Namespace
