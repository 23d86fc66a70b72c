'The User Profile screen, opened as the start opens it, on the test database
Public Class ScreenTests
    ''' <summary>
    ''' FIN01 is a plain menu, FIN02 is cancelled and FIN03 is marked not to show. The grid asserts
    ''' below list only FIN01 from these, and NULL in notshow counts as shown. Test Co becomes the
    ''' company name in the title.
    ''' </summary>
    Private Const Menus As String = "INSERT INTO admenu (menuid, menudesc, moduleid, iscancel, notshow) VALUES ('FIN01', 'Vouchers', 'FI', 0, NULL), ('FIN02', 'Old', 'FI', 1, 0), ('FIN03', 'Hidden', 'FI', 0, 1); " &
                                   "INSERT INTO adcompany (compcode, compname) VALUES ('01', 'Test Co'); "

    <Fact>
    Public Sub Start_ShowsFirstVisibleUserTitleAndNumberedGrid()
        ' AAA sorts before ADMIN but is made invisible, so the screen opens on ADMIN. ADMIN is
        ' never seeded here and comes from schema.sql.
        Reset(Menus & User("AAA") & "UPDATE adusers SET userinvisible = 1 WHERE userid = 'AAA'; " & User("BOB"))
        Using frm As ADUserMang = OpenScreen()
            Assert.Equal("User Profile @ Test Co (ADMIN) Ver. ", frm.Text)
            Assert.Equal("ADMIN", frm.userid.Text)
            Assert.Equal("Administrator", frm.username.Text)
            ' A checked usertype box stands for type "A", as the New test's saved row shows.
            Assert.True(frm.usertype.Checked)
            Dim rows = frm.DataGridView1.Rows.Cast(Of DataGridViewRow).ToList
            Assert.Equal({"ADUSERMANG", "FIN01"}, rows.Select(Function(r) r.Cells("menuid").Value))
            ' Grid rows are numbered from 1 in display order, and the menus keep the order
            ' ADUSERMANG, FIN01.
            Assert.Equal({1, 2}, rows.Select(Function(r) CInt(r.Cells("rowid").Value)))
            Assert.Equal(True, rows(0).Cells("alowedt").Value)
            ' ADMIN has no rights row for FIN01, so that cell holds DBNull rather than False.
            ' ADMIN's ADUSERMANG row carries a true edit right.
            Assert.IsType(Of DBNull)(rows(1).Cells("alowedt").Value)
        End Using
    End Sub

    <Fact>
    Public Sub NextAndPrevious_MoveInUseridOrderAndStopAtTheEnds()
        ' CAROL is inserted before BOB, yet Next goes ADMIN, BOB, CAROL, so the order follows
        ' userid rather than insertion.
        Reset(User("CAROL", "1,0,1,0,0") & User("BOB"))
        Using frm As ADUserMang = OpenScreen()
            frm.cmdNext.PerformClick()
            Assert.Equal("BOB", frm.userid.Text)
            frm.cmdNext.PerformClick()
            Assert.Equal("CAROL", frm.userid.Text)
            Assert.Equal("Name CAROL", frm.username.Text)
            ' The rights grid is reloaded for each shown user: CAROL's seeded view right appears
            ' here.
            Assert.Equal(True, frm.DataGridView1.Rows(0).Cells("alowview").Value)
            frm.cmdNext.PerformClick()
            ' Next on the last user stays put.
            Assert.Equal("CAROL", frm.userid.Text)
            frm.cmdPrev.PerformClick()
            frm.cmdPrev.PerformClick()
            frm.cmdPrev.PerformClick()
            ' Three Prev clicks from CAROL pass BOB and reach ADMIN; the third is ignored at the
            ' first user.
            Assert.Equal("ADMIN", frm.userid.Text)
            Assert.Equal("Administrator", frm.username.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Find_ListsNoPasswords_ShowsThePickedUser_AndClosedWithoutPickChangesNothing()
        Reset(User("BOB") & User("CAROL"))
        Using frm As ADUserMang = OpenScreen()
            Dim mColumns As New List(Of String)
            WithDialog(Sub() frm.cmdFind.PerformClick(),
                       Sub(f)
                           mColumns.AddRange(CType(f.Controls(0), DataGridView).Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.Name))
                           ' The list is closed without a pick, so HelpShow hands back "" and the
                           ' screen keeps ADMIN.
                           f.Close()
                       End Sub)
            Assert.Equal("ADMIN", frm.userid.Text)
            Assert.Contains("username", mColumns)
            ' The list is built from the user table with the password column removed.
            Assert.DoesNotContain("userpwd", mColumns)
            WithDialog(Sub() frm.cmdFind.PerformClick(),
                       Sub(f)
                           Dim grid As DataGridView = f.Controls(0)
                           ' Row 2 is CAROL, after ADMIN and BOB. The current cell sits in
                           ' username, yet the screen gets CAROL's userid, because Pick reads the
                           ' row's return column and not the current cell.
                           grid.CurrentCell = grid.Rows(2).Cells("username")
                           ' SendKeys goes to the window holding X focus, so the list is focused
                           ' first. Enter then reaches HelpForm.ProcessCmdKey, which calls Pick.
                           FocusWindow(f)
                           SendKeys.Send("{ENTER}")
                       End Sub)
            Assert.Equal("CAROL", frm.userid.Text)
            Assert.Equal("Name CAROL", frm.username.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Access_WithoutAddRightNewAndCopyAreOff_EditFollowsEditRight()
        ' The second argument signs BOB in. His rights 1,0,1,0,0 give sAccess "0100": add is off,
        ' so New and Copy are disabled, and edit is on.
        Reset(User("BOB", "1,0,1,0,0"), "BOB")
        Using frm As ADUserMang = OpenScreen()
            Assert.False(frm.cmdNew.Enabled)
            Assert.False(frm.cmdCopy.Enabled)
            Assert.True(frm.cmdEdt.Enabled)
        End Using
        ' Rights 0,1,0,0,0 give "1000", the reverse case. A fresh Reset and form are needed
        ' because sAccess is read when the screen opens.
        Reset(User("BOB", "0,1,0,0,0"), "BOB")
        Using frm As ADUserMang = OpenScreen()
            Assert.True(frm.cmdNew.Enabled)
            Assert.True(frm.cmdCopy.Enabled)
            Assert.False(frm.cmdEdt.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Close_ClosesTheScreen()
        Reset("")
        Dim frm As ADUserMang = OpenScreen()
        ' The screen is opened with Show, so closing it through cmdExt also disposes it.
        frm.cmdExt.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub New_SavesTheUserAndOneRightsRowPerGridRow()
        Reset(Menus)
        Using frm As ADUserMang = OpenScreen()
            frm.cmdNew.PerformClick()
            ' New clears the id and password and unlocks the id for typing.
            Assert.Equal({"", ""}, {frm.userid.Text, frm.userpwd.Text})
            Assert.False(frm.userid.ReadOnly)
            frm.userid.Text = "DAVE"
            frm.username.Text = "Dave"
            frm.emailid.Text = "d@x"
            frm.userpwd.Text = "secret"
            frm.usertype.Checked = True
            frm.bdateentry.Checked = False
            frm.Appalow_cons1.Checked = True
            ' This click on the FIN01 row's add cell ticks that right; the ADUSERMANG row is left
            ' unticked.
            ClickCell(frm.DataGridView1, "alowadd", 1)
            frm.cmdSav.PerformClick()
            Dim dt As DataTable = Query("SELECT * FROM adusers WHERE userid = 'DAVE'")
            Assert.Equal({"Dave", "d@x", "secret", "A", "ACTIVE"}, {"username", "emailid", "userpwd", "usertype", "userstatus"}.Select(Function(c) dt.Rows(0).Item(c)))
            ' The flags are stored as numbers: unchecked bdateentry gives 0 and checked
            ' Appalow_cons1 gives 1. A new user is saved active, with inactive 0.
            Assert.Equal({0, 1, 0}, {"bdateentry", "Appalow_cons1", "inactive"}.Select(Function(c) dt.Rows(0).Item(c)))
            dt = Query("SELECT menuid, alowadd FROM aduserauth WHERE userid = 'DAVE' ORDER BY menuid")
            ' One rights row is written per grid row, two here, ordered ADUSERMANG, FIN01.
            Assert.Equal({"ADUSERMANG", "FIN01"}, dt.Rows.Cast(Of DataRow).Select(Function(r) r.Item("menuid")))
            Assert.Equal({False, True}, dt.Rows.Cast(Of DataRow).Select(Function(r) r.Item("alowadd")))
            Assert.Equal("DAVE", frm.userid.Text)
            Assert.True(frm.cmdNew.Enabled)
            ' After saving, the screen stays on DAVE, with New back on and Save off.
            Assert.False(frm.cmdSav.Enabled)
            frm.cmdNew.PerformClick()
            frm.userid.Text = "DAVE"
            frm.username.Text = "Other"
            frm.emailid.Text = "o@x"
            frm.userpwd.Text = "pw"
            ' A second New with an existing id is refused with this message.
            Assert.Equal("User Id already exists!", MessageOf(Sub() frm.cmdSav.PerformClick()))
            ' Nothing is written on that refusal: DAVE keeps his name.
            Assert.Equal("Dave", Query("SELECT username FROM adusers WHERE userid = 'DAVE'").Rows(0).Item(0))
            ' DAVE's rights are also unchanged: only one row, FIN01, still has add ticked.
            Assert.Equal(1, Query("SELECT * FROM aduserauth WHERE userid = 'DAVE' AND alowadd").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Edit_SavesNameAndRights_ShownAgainAfterNextAndPrevious()
        Reset(User("BOB", "1,1,1,1,1") & User("CAROL"))
        Using frm As ADUserMang = OpenScreen()
            frm.cmdNext.PerformClick()
            frm.cmdEdt.PerformClick()
            Assert.True(frm.userid.ReadOnly)
            frm.username.Text = "Bobby"
            ' The click on row 0 clears BOB's seeded delete right; the other four rights stay
            ' ticked.
            ClickCell(frm.DataGridView1, "alowdel", 0)
            frm.cmdSav.PerformClick()
            Assert.Equal("Bobby", Query("SELECT username FROM adusers WHERE userid = 'BOB'").Rows(0).Item(0))
            Assert.Equal({True, False}, Query("SELECT alowview, alowdel FROM aduserauth WHERE userid = 'BOB'").Rows(0).ItemArray)
            frm.cmdNext.PerformClick()
            frm.cmdPrev.PerformClick()
            ' Moving away and back reloads BOB from the database, so these values prove the save
            ' persisted.
            Assert.Equal("Bobby", frm.username.Text)
            Assert.Equal(False, frm.DataGridView1.Rows(0).Cells("alowdel").Value)
        End Using
    End Sub

    <Fact>
    Public Sub Copy_SavesANewUserWithTheShownUsersRights()
        Reset(Menus & User("BOB", "1,0,1,0,1"))
        Using frm As ADUserMang = OpenScreen()
            frm.cmdNext.PerformClick()
            frm.cmdCopy.PerformClick()
            ' Copy clears the id and password but keeps the shown user's rights grid.
            Assert.Equal({"", ""}, {frm.userid.Text, frm.userpwd.Text})
            frm.userid.Text = "CAT"
            frm.username.Text = "Cat"
            frm.emailid.Text = "c@x"
            frm.userpwd.Text = "pw"
            frm.cmdSav.PerformClick()
            Assert.Equal("Cat", Query("SELECT username FROM adusers WHERE userid = 'CAT'").Rows(0).Item(0))
            Dim mQuery As String = "SELECT menuid, alowview, alowadd, alowedt, alowdel, alowprnt FROM aduserauth WHERE userid = '{0}' AND alowview + alowadd + alowedt + alowdel + alowprnt > 0"
            ' CAT's ticked rights row, menu id included, equals BOB's.
            Assert.Equal(Query(String.Format(mQuery, "BOB")).Rows(0).ItemArray, Query(String.Format(mQuery, "CAT")).Rows(0).ItemArray)
            ' CAT gets two rows because one is saved per grid row, though BOB himself has only the
            ' ADUSERMANG row.
            Assert.Equal(2, Query("SELECT * FROM aduserauth WHERE userid = 'CAT'").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Revert_ShowsTheUserShownBefore_AfterNewAndAfterEdit()
        Reset(User("BOB"))
        Using frm As ADUserMang = OpenScreen()
            frm.cmdNew.PerformClick()
            frm.userid.Text = "ZED"
            frm.username.Text = "Zed"
            frm.cmdRev.PerformClick()
            ' Revert during New goes back to the user shown before, ADMIN.
            Assert.Equal("ADMIN", frm.userid.Text)
            Assert.Equal("Administrator", frm.username.Text)
            frm.cmdNext.PerformClick()
            frm.cmdEdt.PerformClick()
            frm.username.Text = "Changed"
            frm.cmdRev.PerformClick()
            Assert.Equal("BOB", frm.userid.Text)
            Assert.Equal("Name BOB", frm.username.Text)
            ' Revert during Edit reloads the stored name and locks the fields again.
            Assert.True(frm.userid.ReadOnly And frm.username.ReadOnly)
            ' Neither revert wrote anything: ZED was never added and BOB's name is unchanged.
            Assert.Equal({"ADMIN", "BOB"}, Query("SELECT userid FROM adusers ORDER BY userid").Rows.Cast(Of DataRow).Select(Function(r) r.Item(0)))
            Assert.Equal("Name BOB", Query("SELECT username FROM adusers WHERE userid = 'BOB'").Rows(0).Item(0))
        End Using
    End Sub

    <Fact>
    Public Sub RightButtons_TickThatRightOnEveryRowWhileEditing()
        Reset(Menus & User("BOB"))
        Using frm As ADUserMang = OpenScreen()
            frm.cmdNext.PerformClick()
            ' The right buttons are off until Edit.
            Assert.False(frm.BView.Enabled)
            frm.cmdEdt.PerformClick()
            For Each btn As ToolStripButton In {frm.BView, frm.BAdd, frm.BEdt, frm.BDel, frm.BPrnt}
                ' Starting from BOB's all-zero rights, one click of each button leaves that right
                ' ticked on every grid row.
                btn.PerformClick()
            Next
            frm.cmdSav.PerformClick()
            Dim dt As DataTable = Query("SELECT alowview, alowadd, alowedt, alowdel, alowprnt FROM aduserauth WHERE userid = 'BOB'")
            Assert.Equal(2, dt.Rows.Count)
            ' Two rows times five rights, every value true.
            Assert.All(dt.Rows.Cast(Of DataRow).SelectMany(Function(r) r.ItemArray), Sub(v) Assert.Equal(True, v))
        End Using
    End Sub

    <Fact>
    Public Sub Inactive_StampsUserAndTime_SavedAsInactiveThenActive()
        Reset(User("BOB"))
        Using frm As ADUserMang = OpenScreen()
            frm.cmdNext.PerformClick()
            frm.cmdEdt.PerformClick()
            frm.Inactive.Checked = True
            ' Checking Inactive stamps the signed-in user, ADMIN from sUserId, and a non-empty
            ' time.
            Assert.Equal("ADMIN", frm.inactuser.Text)
            Assert.NotEqual("", frm.inactdate.Text)
            frm.cmdSav.PerformClick()
            Dim mQuery As String = "SELECT inactive, userstatus, inactuser, inactdate FROM adusers WHERE userid = 'BOB'"
            ' The date is stored as the same text the field shows, and status becomes INACTIVE.
            Assert.Equal({1, "INACTIVE", "ADMIN", frm.inactdate.Text}, Query(mQuery).Rows(0).ItemArray)
            frm.cmdPrev.PerformClick()
            ' Prev and Next reload from the database, so the checkbox follows the stored flag for
            ' each user.
            Assert.False(frm.Inactive.Checked)
            frm.cmdNext.PerformClick()
            Assert.True(frm.Inactive.Checked)
            frm.cmdEdt.PerformClick()
            frm.Inactive.Checked = False
            frm.cmdSav.PerformClick()
            ' Clearing Inactive and saving resets the status to ACTIVE and empties both the user
            ' and the date.
            Assert.Equal({0, "ACTIVE", "", ""}, Query(mQuery).Rows(0).ItemArray)
        End Using
    End Sub

    ''' <summary>
    ''' Each case leaves exactly one field empty and expects that field's own warning.
    ''' </summary>
    <Theory>
    <InlineData("", "Nan", "n@x", "pw", "User Id not properly entered!")>
    <InlineData("NAN", "", "n@x", "pw", "User Name not properly entered!")>
    <InlineData("NAN", "Nan", "", "pw", "eMail Id not properly entered!")>
    <InlineData("NAN", "Nan", "n@x", "", "User Password not written correctly!")>
    Public Sub Save_WithAnEmptyFieldWarnsAndWritesNothing(ByVal muserid As String, ByVal musername As String, ByVal memailid As String, ByVal muserpwd As String, ByVal sWarning As String)
        Reset("")
        Using frm As ADUserMang = OpenScreen()
            frm.cmdNew.PerformClick()
            frm.userid.Text = muserid
            frm.username.Text = musername
            frm.emailid.Text = memailid
            frm.userpwd.Text = muserpwd
            Assert.Equal(sWarning, MessageOf(Sub() frm.cmdSav.PerformClick()))
            ' Only schema.sql's ADMIN user and its one rights row remain, so a warning writes
            ' nothing.
            Assert.Equal(1, Query("SELECT * FROM adusers").Rows.Count)
            Assert.Equal(1, Query("SELECT * FROM aduserauth").Rows.Count)
            ' Save stays enabled after a warning so the entry can be corrected.
            Assert.True(frm.cmdSav.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Enter_MovesToTheNextField()
        Reset("")
        Dim focused As Control = Nothing
        Using frm As New ADUserMang
            ' RunModal shows the screen in its own loop so that the Enter key reaches it.
            RunModal(frm, Sub()
                              ' Edit unlocks the fields, and ADMIN holds the edit right after
                              ' Reset("").
                              frm.cmdEdt.PerformClick()
                              FocusWindow(frm)
                              frm.username.Focus()
                              SendKeys.Send("{ENTER}")
                          End Sub,
                          Sub() focused = frm.ActiveControl)
            ' Enter in username moved focus to the next field, emailid.
            Assert.Same(frm.emailid, focused)
        End Using
    End Sub
End Class
