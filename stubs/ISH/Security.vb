' Stand-in for the host's sign-in and rights (LROOESecure). Sign-in is not rebuilt: the host names
' the user; rights come from the table ixRight of stubs/db/host.sql.
Imports ISH.XMLStructure

Namespace LROOESecure

    ''' <summary>
    ''' Imitates the host's rights. SignIn keeps the data source and looks up the user by login
    ''' name. PolicyFor picks the user's ixRight row of the category whose key is the longest prefix
    ''' of Key, where an empty key is the general row. With no user or no matching row, the policy
    ''' denies reading and writing at GroupLevel Integer.MaxValue. Several keys combine into the
    ''' strictest policy: each right must hold for every key, and the highest level wins.
    ''' </summary>
    Public Class LROOEUser
        Public Property ID As Integer
        Public Property Name As String
    End Class

    Public Class LROOESecurityPolicy
        Public Property AllowRead As Boolean
        Public Property AllowWrite As Boolean
        ''' <summary>Lower level, more rights.</summary>
        Public Property GroupLevel As Integer = Integer.MaxValue

        Public Overrides Function ToString() As String
            Return String.Format("Read={0} Write={1} GroupLevel={2}", AllowRead, AllowWrite, GroupLevel)
        End Function
    End Class

    Public Class LROOESecurityProvider
        Private Shared m_ds As ISHDataSource

        Public Shared Property CurrentUser As LROOEUser

        ''' <summary>Signs in the ixUser row of that login name; Nothing when there is none.</summary>
        Public Shared Sub SignIn(ByVal ds As ISHDataSource, ByVal UserName As String)
            m_ds = ds
            CurrentUser = Nothing
            Dim t As DataTable = ds.RunQuery("SELECT ID, NAME FROM ixUser WHERE NAME=@n", ds.GetNewParameter("n", UserName))
            If t.Rows.Count > 0 Then CurrentUser = New LROOEUser With {.ID = CInt(t.Rows(0)("ID")), .Name = CStr(t.Rows(0)("NAME"))}
        End Sub

        ''' <summary>The user's general rights of a category.</summary>
        Public Shared Function GetInheritedSecPolicy(ByVal Category As String) As LROOESecurityPolicy
            Return PolicyFor(Category, Nothing)
        End Function

        Public Shared Function GetInheritedSecPolicyProjectDependend(ByVal Category As String, ByVal Key As String) As LROOESecurityPolicy
            Return PolicyFor(Category, Key)
        End Function

        ''' <summary>For several keys the strictest of their policies.</summary>
        Public Shared Function GetInheritedSecPolicyProjectDependend(ByVal Category As String, ByVal Keys() As String) As LROOESecurityPolicy
            If Keys Is Nothing OrElse Keys.Length = 0 Then Return PolicyFor(Category, Nothing)
            Dim result As New LROOESecurityPolicy With {.AllowRead = True, .AllowWrite = True, .GroupLevel = 0}
            For Each k As String In Keys
                Dim p As LROOESecurityPolicy = PolicyFor(Category, k)
                result.AllowRead = result.AllowRead And p.AllowRead
                result.AllowWrite = result.AllowWrite And p.AllowWrite
                result.GroupLevel = Math.Max(result.GroupLevel, p.GroupLevel)
            Next
            Return result
        End Function

        ''' <summary>The row with the longest key that Key starts with, else the general row, else none.</summary>
        Private Shared Function PolicyFor(ByVal Category As String, ByVal Key As String) As LROOESecurityPolicy
            Dim policy As New LROOESecurityPolicy
            If CurrentUser Is Nothing Then Return policy
            Dim rows As DataTable = m_ds.RunQuery("SELECT RKV_KEY, ALLOWREAD, ALLOWWRITE, GROUPLEVEL FROM ixRight WHERE USER_ID=@u AND CATEGORY=@c",
                                                 m_ds.GetNewParameter("u", CurrentUser.ID), m_ds.GetNewParameter("c", Category))
            Dim best As DataRow = Nothing
            Dim bestLength As Integer = -1
            For Each r As DataRow In rows.Rows
                Dim rowKey As String = If(IsDBNull(r("RKV_KEY")), "", CStr(r("RKV_KEY")))
                If (rowKey = "" OrElse (Key IsNot Nothing AndAlso Key.StartsWith(rowKey))) AndAlso rowKey.Length > bestLength Then
                    best = r
                    bestLength = rowKey.Length
                End If
            Next
            If best IsNot Nothing Then
                policy.AllowRead = CBool(best("ALLOWREAD"))
                policy.AllowWrite = CBool(best("ALLOWWRITE"))
                policy.GroupLevel = CInt(best("GROUPLEVEL"))
            End If
            Return policy
        End Function
    End Class

End Namespace
