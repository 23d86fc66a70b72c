Imports System.IO
Imports MySql.Data.MySqlClient

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'The test database, loaded from the program's schema, and the screen as the start opens it
Module TestDb
    Private ReadOnly ServerStr As String = If(Environment.GetEnvironmentVariable("VALSABEX_TEST_SERVER"), "Server=localhost;Uid=valsabex;Pwd=valsabex;SslMode=None")
    Friend ReadOnly ConnStr As String = ServerStr & ";Database=valsabex_test"

    'A fresh database from schema.sql, then the given rows, then the session of the signed-in user
    Friend Sub Reset(ByVal mSeed As String, Optional ByVal mUserId As String = "ADMIN")
        Using cn As New MySqlConnection(ServerStr)
            cn.Open()
            Dim mQuery As String = "DROP DATABASE IF EXISTS valsabex_test; CREATE DATABASE valsabex_test; USE valsabex_test; "
            mQuery &= File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")) & mSeed
            Using cmd As New MySqlCommand(mQuery, cn)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Startup.LoadSession("MySQL", ConnStr, mUserId, "ADUSERMANG")
    End Sub

    Friend Function Query(ByVal mQuery As String) As DataTable
        Return DBFunctions.GetData("MySQL", ConnStr, mQuery)
    End Function

    Friend Function User(ByVal muserid As String, Optional ByVal mRights As String = "0,0,0,0,0") As String
        Return "INSERT INTO adusers (userid, username, userpwd, emailid, usertype, inactive, iscancel, userinvisible) VALUES ('" & muserid & "', 'Name " & muserid & "', 'pw', 'x@y', 'O', 0, 0, 0); " &
               "INSERT INTO aduserauth (userid, menuid, alowview, alowadd, alowedt, alowdel, alowprnt) VALUES ('" & muserid & "', 'ADUSERMANG', " & mRights & "); "
    End Function

    Friend Function OpenScreen() As ADUserMang
        Dim frm As New ADUserMang
        frm.Show()
        Pump()
        Return frm
    End Function

    'Gives a window the X input focus, as a user's click on it does
    Friend Sub FocusWindow(ByVal frm As Form)
        Process.Start("xdotool", "windowfocus --sync " & frm.Handle.ToInt64).WaitForExit()
        Pump()
    End Sub

    'A mouse click in the middle of a grid cell
    Friend Sub ClickCell(ByVal grid As DataGridView, ByVal mColumn As String, ByVal mRow As Integer)
        Dim cell As Rectangle = grid.GetCellDisplayRectangle(grid.Columns(mColumn).Index, mRow, False)
        FocusWindow(grid.FindForm())
        Dim pt As Point = grid.PointToScreen(New Point(cell.X + cell.Width \ 2, cell.Y + cell.Height \ 2))
        Process.Start("xdotool", "mousemove " & pt.X & " " & pt.Y & " click 1").WaitForExit()
        Pump()
    End Sub

    Friend Sub Pump()
        For i As Integer = 1 To 5
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Next
    End Sub

    'Runs what opens a modal window; mOnOpen gets that window once it shows, and closes it
    Friend Sub WithDialog(ByVal mAction As Action, ByVal mOnOpen As Action(Of Form))
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim dialog As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.Modal)
                                 If dialog Is Nothing Then Exit Sub
                                 tmr.Stop()
                                 mOnOpen(dialog)
                             End Sub
        tmr.Start()
        mAction()
        tmr.Dispose()
    End Sub

    'Shows frm in its own message loop, as the program runs it (DoEvents under Mono hands keys to no form),
    'runs each step on a tick of its own, then closes frm
    Friend Sub RunModal(ByVal frm As Form, ByVal ParamArray mSteps() As Action)
        Dim ctr As Integer = 0
        Dim tmr As New Timer With {.Interval = 300}
        AddHandler tmr.Tick, Sub()
                                 If ctr < mSteps.Length Then mSteps(ctr)() Else frm.Close()
                                 ctr += 1
                             End Sub
        tmr.Start()
        frm.ShowDialog()
        tmr.Dispose()
    End Sub

    'The text of the message box that mAction shows, "" when it shows none
    Friend Function MessageOf(ByVal mAction As Action) As String
        Dim sText As String = ""
        WithDialog(mAction, Sub(f)
                                sText = f.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                                f.Close()
                            End Sub)
        Return sText
    End Function
End Module
