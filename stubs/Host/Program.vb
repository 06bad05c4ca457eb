' Stand-in for the host program: configures the data source from GARLAREN_DB, signs in the user
' named by GARLAREN_USER and shows the host window on the plan file given as the argument.
Imports ISH.XMLStructure

Public Module Program
    Public Const DefaultConnection As String = "Host=localhost;Database=garlaren;Username=garlaren;Password=garlaren"

    ''' <summary>The data source under the plug-in's setting DataSource (LROOE) and the signed-in user.</summary>
    Public Sub Configure(ByVal ConnectionString As String, ByVal UserName As String)
        Dim ds As New ISHDataSource(ConnectionString)
        XMLProject.ActiveProject = New XMLProject()
        XMLProject.ActiveProject.DataSources.Add("LROOE", ds)
        LROOESecure.LROOESecurityProvider.SignIn(ds, UserName)
    End Sub

    Public Sub Main(ByVal args() As String)
        Configure(If(Environment.GetEnvironmentVariable("GARLAREN_DB"), DefaultConnection), If(Environment.GetEnvironmentVariable("GARLAREN_USER"), "admin"))
        Application.EnableVisualStyles()
        Application.Run(New HostForm(args(0)))
    End Sub
End Module
