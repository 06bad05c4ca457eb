Imports ISH.XMLStructure

''' <summary>
''' Sets up the host stand-in on the test database (sample data, no cleaning data) and shows its
''' window with ZuweiRein, as the start program does.
''' </summary>
Public Class TestHost
    Implements IDisposable

    Public Shared ReadOnly Connection As String = If(Environment.GetEnvironmentVariable("GARLAREN_TEST_DB"), "Host=localhost;Database=garlaren_test;Username=garlaren;Password=garlaren")
    Public Shared ReadOnly SampleDir As String = FindSample()
    Public ReadOnly Property Form As Host.HostForm
    Public ReadOnly Property Db As ISHDataSource

    ''' <summary>Resets the database to the sample, signs in the user and shows the host on the plan.</summary>
    Public Sub New(Optional ByVal UserName As String = "admin", Optional ByVal Plan As String = "123456-789_EG.xml", Optional ByVal SetupSql As String = "")
        Dim reset As New ISHDataSource(Connection)
        reset.ExcecuteNonQuery("TRUNCATE ixUser, ixRight, fmsproject, T_LIEGENSCHAFT, T_OBJEKT, QRR_RAUM, T_FMS_PERSON, FMVERSION, T_REINKAT, T_REIN_FIRMA, " &
                               "T_REIN_FIRMA_COND, T_REIN_FIRMA_COND_KAT, T_REINBER, T_REINBER_ZUSATZ, T_RAUM_GRUNDREINIGUNG, T_RAUM_REINIGUNG RESTART IDENTITY;" &
                               IO.File.ReadAllText(IO.Path.Combine(SampleDir, "sample.sql")) & SetupSql, Nothing)
        Host.Program.Configure(Connection, UserName)
        Db = XMLProject.ActiveProject.GetDataSource("LROOE")
        Form = New Host.HostForm(IO.Path.Combine(SampleDir, Plan))
        Form.Show()
        Application.DoEvents()
    End Sub

    Private Shared Function FindSample() As String
        Dim dir As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until IO.Directory.Exists(IO.Path.Combine(dir, "stubs", "sample"))
            dir = IO.Path.GetDirectoryName(dir.TrimEnd(IO.Path.DirectorySeparatorChar))
        Loop
        Return IO.Path.Combine(dir, "stubs", "sample")
    End Function

    ''' <summary>A control of the host window by name.</summary>
    Public Function Find(Of T As Control)(ByVal Name As String) As T
        Return DirectCast(Form.Controls.Find(Name, True).Single(), T)
    End Function

    ''' <summary>Selects rooms in the plan view (by the last part of their RKVId, e.g. "0001"), as a user would.</summary>
    Public Sub SelectRooms(ByVal ParamArray Rooms() As String)
        Dim list As ListBox = Find(Of ListBox)("lstRooms")
        list.ClearSelected()
        For i As Integer = 0 To list.Items.Count - 1
            If Rooms.Any(Function(r) list.Items(i).ToString().EndsWith(r)) Then list.SetSelected(i, True)
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Clicks the content of a grid cell, as a user would.</summary>
    Public Shared Sub ClickCell(ByVal Grid As DataGridView, ByVal Column As String, ByVal Row As Integer)
        GetType(DataGridView).GetMethod("OnCellContentClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(Grid, {New DataGridViewCellEventArgs(Grid.Columns(Column).Index, Row)})
    End Sub

    ''' <summary>Types a value into a grid cell and leaves the cell, as a user would.</summary>
    Public Shared Sub EditCell(ByVal Grid As DataGridView, ByVal Column As String, ByVal Row As Integer, ByVal Value As Object)
        Grid.CurrentCell = Grid.Rows(Row).Cells(Column)
        If Grid.BeginEdit(False) Then
            If TypeOf Grid.EditingControl Is TextBox Then Grid.EditingControl.Text = CStr(Value) Else Grid.CurrentCell.Value = Value
            Grid.EndEdit()
            Grid.BindingContext(Grid.DataSource).EndCurrentEdit()
        End If
    End Sub

    ''' <summary>The index of the grid row whose cell in Column shows Value.</summary>
    Public Shared Function RowOf(ByVal Grid As DataGridView, ByVal Column As String, ByVal Value As Object) As Integer
        Return Grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Equals(r.Cells(Column).Value, Value)).Index
    End Function

    ''' <summary>
    ''' Runs Action with the database unreachable, as when its server fails, and returns the texts of
    ''' the dialogs it opens: each is closed, and a message box brings the database back.
    ''' </summary>
    Public Function WhileDatabaseDown(ByVal Action As Action) As List(Of String)
        Db.CloseConnection()
        Db.Connection.ConnectionString = Connection & ";Database=garlaren_missing"
        Try
            Return Dialogs.Handle(Sub(f)
                                      If f.GetType().Name = "MessageBoxForm" Then Db.Connection.ConnectionString = Connection
                                      f.Close()
                                  End Sub, Action).Texts
        Finally
            Db.Connection.ConnectionString = Connection
        End Try
    End Function

    Public Function Scalar(ByVal Sql As String) As Object
        Dim t As DataTable = Db.RunQuery(Sql)
        Return If(t.Rows.Count = 0, Nothing, t.Rows(0)(0))
    End Function

    ''' <summary>The property published for a room, Nothing when the room has none.</summary>
    Public Function Published(ByVal RKVId As String, ByVal PropertyName As String) As String
        Dim rooms As Dictionary(Of String, Object) = Nothing
        Dim data As Object = Nothing
        If Not Form.Manager.Published.TryGetValue("GarlaRen.DRARALIODataCollector", rooms) OrElse Not rooms.TryGetValue(RKVId, data) Then Return Nothing
        Dim props = DirectCast(data, Dictionary(Of String, ISH.PropertyValue))
        Return If(props.ContainsKey(PropertyName), CStr(props(PropertyName).Value), Nothing)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            f.Close()
            f.Dispose()
        Next
        Application.DoEvents()
    End Sub
End Class
