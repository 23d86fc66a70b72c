'The User Profile screen, opened as the start opens it, on the test database
Public Class ScreenTests
    Private Const Menus As String = "INSERT INTO admenu (menuid, menudesc, moduleid, iscancel, notshow) VALUES ('FIN01', 'Vouchers', 'FI', 0, NULL), ('FIN02', 'Old', 'FI', 1, 0), ('FIN03', 'Hidden', 'FI', 0, 1); " &
                                   "INSERT INTO adcompany (compcode, compname) VALUES ('01', 'Test Co'); "

    <Fact>
    Public Sub Start_ShowsFirstVisibleUserTitleAndNumberedGrid()
        Reset(Menus & User("AAA") & "UPDATE adusers SET userinvisible = 1 WHERE userid = 'AAA'; " & User("BOB"))
        Using frm As ADUserMang = OpenScreen()
            Assert.Equal("User Profile @ Test Co (ADMIN) Ver. ", frm.Text)
            Assert.Equal("ADMIN", frm.userid.Text)
            Assert.Equal("Administrator", frm.username.Text)
            Assert.True(frm.usertype.Checked)
            Dim rows = frm.DataGridView1.Rows.Cast(Of DataGridViewRow).ToList
            Assert.Equal({"ADUSERMANG", "FIN01"}, rows.Select(Function(r) r.Cells("menuid").Value))
            Assert.Equal({1, 2}, rows.Select(Function(r) CInt(r.Cells("rowid").Value)))
            Assert.Equal(1, rows(0).Cells("alowedt").Value)
            Assert.IsType(Of DBNull)(rows(1).Cells("alowedt").Value)
        End Using
    End Sub

    <Fact>
    Public Sub NextAndPrevious_MoveInUseridOrderAndStopAtTheEnds()
        Reset(User("CAROL", "1,0,1,0,0") & User("BOB"))
        Using frm As ADUserMang = OpenScreen()
            frm.cmdNext.PerformClick()
            Assert.Equal("BOB", frm.userid.Text)
            frm.cmdNext.PerformClick()
            Assert.Equal("CAROL", frm.userid.Text)
            Assert.Equal("Name CAROL", frm.username.Text)
            Assert.Equal(1, frm.DataGridView1.Rows(0).Cells("alowview").Value)
            frm.cmdNext.PerformClick()
            Assert.Equal("CAROL", frm.userid.Text)
            frm.cmdPrev.PerformClick()
            frm.cmdPrev.PerformClick()
            frm.cmdPrev.PerformClick()
            Assert.Equal("ADMIN", frm.userid.Text)
            Assert.Equal("Administrator", frm.username.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Find_ShowsThePickedUser_AndClosedWithoutPickChangesNothing()
        Reset(User("BOB") & User("CAROL"))
        Using frm As ADUserMang = OpenScreen()
            WithDialog(Sub() frm.cmdFind.PerformClick(), Sub(f) f.Close())
            Assert.Equal("ADMIN", frm.userid.Text)
            WithDialog(Sub() frm.cmdFind.PerformClick(),
                       Sub(f)
                           Dim grid As DataGridView = f.Controls(0)
                           grid.CurrentCell = grid.Rows(2).Cells("username")
                           FocusWindow(f)
                           SendKeys.Send("{ENTER}")
                       End Sub)
            Assert.Equal("CAROL", frm.userid.Text)
            Assert.Equal("Name CAROL", frm.username.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Access_WithoutAddRightNewAndCopyAreOff_EditFollowsEditRight()
        Reset(User("BOB", "1,0,1,0,0"), "BOB")
        Using frm As ADUserMang = OpenScreen()
            Assert.False(frm.cmdNew.Enabled)
            Assert.False(frm.cmdCopy.Enabled)
            Assert.True(frm.cmdEdt.Enabled)
        End Using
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
        frm.cmdExt.PerformClick()
        Assert.True(frm.IsDisposed)
    End Sub
End Class
