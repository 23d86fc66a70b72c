'The data calls and the key code, for the rest of the program, on the test database
Public Class DataCallTests
    <Fact>
    Public Sub getADModules_ListsEachModuleOnceInOrder()
        Reset("INSERT INTO admenu (menuid, moduleid) VALUES ('FIN01', 'FI'), ('FIN02', 'FI'), ('ACC01', 'AC');")
        ' The seed has FI twice and AC once, yet each module comes back once and sorted. AD also
        ' appears, although the seed adds none for it, so it comes from the rows that schema.sql
        ' loads.
        Assert.Equal({"AC", "AD", "FI"}, ADWebAPIs.getADModules().Rows.Cast(Of DataRow).Select(Function(r) r.Item("moduleid")))
    End Sub

    <Fact>
    Public Sub adusers_update_ChangesThatUserAlone_AndHandsOnTheError()
        Reset(User("BOB"))
        ' The second argument is a SET list for the named user only. Unchanged ADMIN, read back
        ' below, shows that no other row was touched.
        Assert.Equal("", ADWebAPIs.adusers_update("BOB", "username='Robert', emailid='r@x'"))
        Assert.Equal({"Administrator", "Robert"}, ADWebAPIs.adusers_getdata("").Rows.Cast(Of DataRow).Select(Function(r) r.Item("username")))
        Assert.Equal("r@x", ADWebAPIs.adusers_getdata("BOB").Rows(0).Item("emailid"))
        ' A bad column is not thrown: it comes back as error text that names the column.
        Assert.Contains("nosuchcolumn", ADWebAPIs.adusers_update("BOB", "nosuchcolumn=1"))
    End Sub

    <Fact>
    Public Sub adcompany_update_AddsAMissingCompanyThenUpdatesIt()
        Reset("")
        ' No company exists after Reset(""), so the first call adds 02 and the second updates that
        ' same row. That leaves one row holding both values.
        Assert.Equal("", ADWebAPIs.adcompany_update("02", "compname='Beta'"))
        Assert.Equal("", ADWebAPIs.adcompany_update("02", "compcity='Lahore'"))
        Dim dt As DataTable = ADWebAPIs.ADCompany_getdata("")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal({"02", "Beta", "Lahore"}, {"compcode", "compname", "compcity"}.Select(Function(c) dt.Rows(0).Item(c)))
    End Sub

    <Fact>
    Public Sub adsetup_ReadsAndUpdatesThatSetupAlone()
        Reset("INSERT INTO adsetup (setupid, setupdesc) VALUES ('S1', 'One'), ('S2', 'Two');")
        Assert.Equal(2, ADWebAPIs.adsetup_getdata("").Rows.Count)
        Assert.Equal("", ADWebAPIs.adsetup_update("S2", "setupdesc='New'"))
        Assert.Equal({1, "S2", "New"}, ADWebAPIs.adsetup_getdata("S2").Rows(0).ItemArray)
        ' S1 keeps its old description, so the update reached S2 alone.
        Assert.Equal("One", ADWebAPIs.adsetup_getdata("S1").Rows(0).Item("setupdesc"))
    End Sub

    ''' <summary>
    ''' The exact key is pinned for fixed inputs, so any change to how keys are built fails here.
    ''' </summary>
    <Fact>
    Public Sub GenrAuthKey_PadsNamesWithZ()
        'ACME is padded to ACMEZZZZZZZZZ; 20261216 - 10110000 = 10151216
        Assert.Equal("55610-88815-88812-68916-789", ADSecurity.GenrAuthKey("ACME", "Lahore", "Pakistan", "20261216"))
    End Sub
End Class
