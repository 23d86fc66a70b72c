Imports System.ComponentModel
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Public Class ADUserMang
    Private ActiInit As VariantType
    ''' <summary>
    ''' CurRec holds vbNull (1) when the user id on screen exists in ADUsers. It holds vbEmpty (0)
    ''' when the id does not exist or a new entry is being made. Checks such as CurRec &gt;= 1 rely
    ''' on these numeric values.
    ''' </summary>
    Private CurRec As VariantType
    ''' <summary>
    ''' AddMode is vbEmpty (0) while browsing with the fields locked, and vbNull (1) while an add,
    ''' copy or edit is under way. Navigation, revert, find and a successful save all put it back to
    ''' vbEmpty.
    ''' </summary>
    Private AddMode As VariantType
    ''' <summary>
    ''' Counts validation and save failures in cmdsav_Click and is reset to vbEmpty (0) at the start
    ''' of each save.
    ''' </summary>
    Private misErrors As VariantType
    ''' <summary>
    ''' SQL text is built up piece by piece before each Exec_SQL call. It is kept after a failure so
    ''' it can be shown next to the error message.
    ''' </summary>
    Private mQuery As String

    Private MaxCode As VariantType
    Private CurrCode As VariantType
    Private sErrMessage As String

    ''' <summary>
    ''' These permission flags are taken from the positions of sAccess when the form loads, and they
    ''' decide which toolbar buttons ButtRefr turns on.
    ''' </summary>
    Private AlowAdd As Boolean
    Private AlowEdt As Boolean
    Private AlowDel As Boolean
    Private AlowPrnt As Boolean
    Private mtranno As Integer
    ''' <summary>
    ''' Holds the authorisation rows for the current user id. Its DefaultView is the grid's data
    ''' source, so values set in the grid are held in this table.
    ''' </summary>
    Private dtTable As DataTable
    Private dtFindHelpData As DataTable
    Private mFindQuery As String
    Private mFindCond As String
    ''' <summary>
    ''' The user id shown before add, copy or edit began, kept so Revert can return to it.
    ''' </summary>
    Private oldCode As String = ""
    ''' <summary>
    ''' Turns Enter into Tab for the listed input control types, so the user can step through fields
    ''' with Enter. The match is on the active control's exact type name in upper case, so a derived
    ''' control class with a different name falls through to default handling.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As Message, keyData As Keys) As Boolean
        ' The virtual-key code comes from WParam rather than keyData, so it carries no modifier
        ' bits, and Shift+Enter or Ctrl+Enter also match Keys.Enter here.
        Dim keyCode As Keys = CType(msg.WParam.ToInt32(), Keys)
        Dim Handled As Boolean
        Select Case keyCode
            Case Keys.Enter
                Dim ctrlName As String = Me.ActiveControl.GetType.Name.Trim.ToUpper
                If ctrlName = ("NumericUpDown".ToUpper) Then
                    SendKeys.Send("{tab}")
                    Handled = True
                ElseIf ctrlName = ("TextBox".ToUpper) Then
                    SendKeys.Send("{tab}")
                    Handled = True
                ElseIf ctrlName = ("RadioButton".ToUpper) Then
                    SendKeys.Send("{tab}")
                    Handled = True
                ElseIf ctrlName = ("DateTimePicker".ToUpper) Then
                    SendKeys.Send("{tab}")
                    Handled = True
                ElseIf ctrlName = ("ComboBox".ToUpper) Then
                    SendKeys.Send("{tab}")
                    Handled = True
                ElseIf ctrlName = ("Checkbox".ToUpper) Then
                    SendKeys.Send("{tab}")
                    Handled = True
                ElseIf ctrlName = ("TabControl".ToUpper) Then
                    SendKeys.Send("{tab}")
                    Handled = True
                ElseIf ctrlName = ("Splitcontainer".ToUpper) Then
                Else
                    Handled = MyBase.ProcessCmdKey(msg, keyData)
                End If
            Case Else
                Handled = MyBase.ProcessCmdKey(msg, keyData)
        End Select
        Return Handled
    End Function

    Private Sub ADUsers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim myVersionFilePath As String
        Dim vertext As String = ""
        Dim assemblyname As System.Reflection.AssemblyName
        Dim myversioninfo As Object
        ' The version shown in the caption is read from a DLL named after this assembly in
        ' sComponentPath. If that file is absent, the caption ends with an empty version.
        assemblyname = Me.GetType.Assembly.GetName
        myVersionFilePath = assemblyname.Name
        myVersionFilePath += ".dll"
        If System.IO.File.Exists(sComponentPath & "\" & myVersionFilePath) Then
            myversioninfo = FileVersionInfo.GetVersionInfo(sComponentPath & "\" & myVersionFilePath)
            vertext = myversioninfo.FileVersion.ToString
        End If
        Me.Text = sMenudesc & " @ " & sCompName & " (" & sUserId & ") Ver. " & vertext

        ' sAccess is read by position: characters 1 to 4 grant add, edit, delete and print when
        ' they are "1". Mid returns an empty string past the end, so a shorter sAccess leaves the
        ' missing rights False.
        AlowAdd = Mid(sAccess, 1, 1) = "1"
        AlowEdt = Mid(sAccess, 2, 1) = "1"
        AlowDel = Mid(sAccess, 3, 1) = "1"
        AlowPrnt = Mid(sAccess, 4, 1) = "1"
        ' Delete and print are forced off here whatever sAccess holds, so ButtRefr never enables
        ' preview or print.
        AlowDel = False
        AlowPrnt = False

        ActiInit = vbEmpty
        CurRec = vbEmpty
        AddMode = vbEmpty
        ' RefrRows must run first because it puts a user id into the box, which gives InitReco a
        ' key to look up.
        RefrRows()
        InitReco()
    End Sub

    ''' <summary>
    ''' Calls adusers_getdata with an empty key and shows the userid of the first row returned. If
    ''' no rows come back, the box keeps whatever text it already has.
    ''' </summary>
    Private Sub RefrRows()
        Dim dt As DataTable = ADWebAPIs.adusers_getdata("")
        If dt.Rows.Count < 1 Then
            Exit Sub
        End If
        userid.Text = IIf(IsDBNull(dt.Rows(0).Item("userid")), "", dt.Rows(0).Item("userid"))

    End Sub
    ''' <summary>
    ''' Reloads the screen for the id in the box. While browsing it re-checks whether that id exists
    ''' and sets CurRec. In add mode it keeps the CurRec the caller set, so a new entry is not
    ''' treated as stored. It then fills the fields through RefrForm and applies the lock and button
    ''' state through ActiForm.
    ''' </summary>
    Private Sub InitReco()
        Dim dt As DataTable
        If AddMode = vbEmpty Then
            CurRec = vbEmpty
            AddMode = vbEmpty
            dt = ADWebAPIs.adusers_getdata(Trim(userid.Text))
            If dt.Rows.Count >= 1 Then
                CurRec = vbNull
            End If
        End If
        RefrForm()
        ActiForm()
    End Sub
    Private Sub RefrForm()
        Dim dt As DataTable
        ' And binds tighter than Or, so this reads AddMode = vbEmpty Or (AddMode = vbNull And
        ' CurRec = vbEmpty). Fields are reset and reloaded when browsing or when starting a new
        ' entry, but left as they are when editing a stored record. The grid is repopulated in
        ' every case.
        If AddMode = vbEmpty Or AddMode = vbNull And CurRec = vbEmpty Then
            isCancel.Visible = False
            islocked.Visible = False
            username.Text = ""

            userpwd.Text = ""
            ' The e-mail box defaults to the text "0", not to an empty string.
            emailid.Text = 0
            usertype.Checked = False
            Inactive.Checked = False
            Appalow_cons1.Checked = False
            ' bdateentry defaults to checked, and a NULL in the stored row below leaves this
            ' default in place.
            bdateentry.Checked = True

            ' CurRec at or below 0 means no stored record. The id box is cleared only for a new
            ' entry, so an unknown id typed while browsing stays visible.
            If CurRec <= 0 Then
                If AddMode = vbNull Then
                    userid.Text = ""
                End If
            Else
                dt = ADWebAPIs.adusers_getdata(Trim(userid.Text))
                If dt.Rows.Count >= 1 Then
                    ' The flag columns inactive, isCancel and islocked are read the same way: NULL
                    ' or a value at or below 0 means off, and anything above 0 means on. isCancel
                    ' and islocked drive label visibility rather than editable boxes.
                    If IsDBNull(dt.Rows(0).Item("inactive")) Then
                        Inactive.Checked = False
                    Else
                        If dt.Rows(0).Item("inactive") <= 0 Then
                            Inactive.Checked = False
                        Else
                            Inactive.Checked = True
                        End If
                    End If

                    If IsDBNull(dt.Rows(0).Item("isCancel")) Then
                        isCancel.Visible = False
                    Else
                        If dt.Rows(0).Item("isCancel") <= 0 Then
                            isCancel.Visible = False
                        Else
                            isCancel.Visible = True
                        End If
                    End If

                    If IsDBNull(dt.Rows(0).Item("islocked")) Then
                        islocked.Visible = False
                    Else
                        If dt.Rows(0).Item("islocked") <= 0 Then
                            islocked.Visible = False
                        Else
                            islocked.Visible = True
                        End If
                    End If

                    entruser.text = IIf(IsDBNull(dt.Rows(0).Item("entruser")), "", dt.Rows(0).Item("entruser"))
                    entrdate.text = IIf(IsDBNull(dt.Rows(0).Item("entrdate")), "", dt.Rows(0).Item("entrdate"))
                    updtuser.text = IIf(IsDBNull(dt.Rows(0).Item("updtuser")), "", dt.Rows(0).Item("updtuser"))
                    updtdate.text = IIf(IsDBNull(dt.Rows(0).Item("updtdate")), "", dt.Rows(0).Item("updtdate"))
                    cancuser.text = IIf(IsDBNull(dt.Rows(0).Item("cancuser")), "", dt.Rows(0).Item("cancuser"))
                    cancdate.text = IIf(IsDBNull(dt.Rows(0).Item("cancdate")), "", dt.Rows(0).Item("cancdate"))
                    inactuser.Text = IIf(IsDBNull(dt.Rows(0).Item("inactuser")), "", dt.Rows(0).Item("inactuser"))
                    inactdate.Text = IIf(IsDBNull(dt.Rows(0).Item("inactdate")), "", dt.Rows(0).Item("inactdate"))

                    username.Text = IIf(IsDBNull(dt.Rows(0).Item("username")), "", dt.Rows(0).Item("username"))
                    userpwd.Text = IIf(IsDBNull(dt.Rows(0).Item("userpwd")), "", dt.Rows(0).Item("userpwd"))
                    emailid.Text = IIf(IsDBNull(dt.Rows(0).Item("emailid")), 0, dt.Rows(0).Item("emailid"))
                    ' Only the stored code "A" checks usertype; any other value, NULL included,
                    ' leaves it unchecked. cmdsav_Click writes "A" or "O" back.
                    If IIf(IsDBNull(dt.Rows(0).Item("usertype")), "", dt.Rows(0).Item("usertype")) = "A" Then
                        usertype.Checked = True
                    Else
                        usertype.Checked = False
                    End If
                    If IsDBNull(dt.Rows(0).Item("bdateentry")) Then
                    Else
                        ' Val turns the stored value into a number, so 1 or 2 check the box while
                        ' 0 or non-numeric text clear it.
                        If Val(dt.Rows(0).Item("bdateentry")) >= 1 Then
                            bdateentry.Checked = True
                        Else
                            bdateentry.Checked = False
                        End If
                    End If

                    If IsDBNull(dt.Rows(0).Item("Appalow_cons1")) Then
                        Appalow_cons1.Checked = False
                    Else
                        If IIf(IsDBNull(dt.Rows(0).Item("Appalow_cons1")), 0, Val(dt.Rows(0).Item("Appalow_cons1"))) >= 1 Then
                            Appalow_cons1.Checked = True
                        Else
                            Appalow_cons1.Checked = False
                        End If
                    End If
                End If
            End If
        End If
        ' The authorisation grid is rebuilt and reloaded each time for whatever id is now in the
        ' box. For a new entry that id is empty.
        PopulateDataGridView()
    End Sub

    ''' <summary>
    ''' Applies the current mode to the controls. The bulk-grant buttons and two checkboxes are
    ''' enabled only while AddMode &gt;= 1. In browse mode the inputs and grid are locked. In add or
    ''' edit mode they are unlocked, the id stays read-only for a stored record (CurRec &gt;= 1) so
    ''' its key cannot change, and focus goes to the first field the user may type in.
    ''' </summary>
    Private Sub ActiForm()
        ButtRefr()
        bdateentry.Enabled = AddMode >= 1
        BView.Enabled = AddMode >= 1
        BAdd.Enabled = AddMode >= 1
        BEdt.Enabled = AddMode >= 1
        BDel.Enabled = AddMode >= 1
        BPrnt.Enabled = AddMode >= 1
        Appalow_cons1.Enabled = AddMode >= 1

        If AddMode = vbEmpty Then
            userid.ReadOnly = True
            username.ReadOnly = True
            userpwd.ReadOnly = True
            emailid.ReadOnly = True
            usertype.Enabled = False
            Inactive.Enabled = False

            DataGridView1.ReadOnly = True
        Else
            userid.ReadOnly = False
            username.ReadOnly = False
            userpwd.ReadOnly = False
            emailid.ReadOnly = False
            usertype.Enabled = True
            Inactive.Enabled = True
            DataGridView1.ReadOnly = False

            userid.Enabled = True
            userid.ReadOnly = CurRec >= 1
            If Not userid.ReadOnly Then
                userid.Focus()
            Else
                username.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets a baseline where only navigation, find and exit are on, then adds the buttons for the
    ''' current mode. Navigation stays enabled during add and edit, and using it drops any pending
    ''' changes.
    ''' </summary>
    Private Sub ButtRefr()
        cmdPrev.Enabled = True
        cmdNext.Enabled = True
        cmdNew.Enabled = False
        cmdEdt.Enabled = False
        cmdFind.Enabled = True
        cmdCopy.Enabled = False
        cmdSav.Enabled = False
        cmdRev.Enabled = False
        cmdExt.Enabled = True
        cmdPrvw.Enabled = False
        cmdPrnt.Enabled = False
        If AddMode = vbEmpty Then
            cmdNew.Enabled = AlowAdd
            ' Edit needs a loaded record. Preview and print also need the record not to be
            ' cancelled, which is judged by whether the isCancel label is showing.
            cmdEdt.Enabled = AlowEdt And CurRec <> vbEmpty
            cmdCopy.Enabled = AlowAdd
            cmdPrvw.Enabled = AlowPrnt And CurRec <> vbEmpty And isCancel.Visible = False
            cmdPrnt.Enabled = cmdPrvw.Enabled
            cmdSav.Enabled = False
            cmdRev.Enabled = False
        Else
            cmdSav.Enabled = True
            cmdRev.Enabled = True
        End If

    End Sub
    ''' <summary>
    ''' Starts a new entry, but only from browse mode. CurRec = vbEmpty makes InitReco and RefrForm
    ''' clear the fields and the id, and oldCode lets Revert return to the record that was on
    ''' screen.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNew.Click
        If AddMode = vbEmpty Then
            AddMode = vbNull
            CurRec = vbEmpty
            oldCode = userid.Text
            InitReco()
        End If
    End Sub

    ''' <summary>
    ''' Switches to edit without reloading, so the fields keep their on-screen values. The button is
    ''' enabled only when a record is loaded, so CurRec stays vbNull and the id remains locked.
    ''' </summary>
    Private Sub cmdEdt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdEdt.Click
        If AddMode = vbEmpty Then AddMode = vbNull
        oldCode = userid.Text
        ActiForm()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a single-quoted SQL literal; for
    ''' example, it's becomes it''s.
    ''' </summary>
    Private Function SqlText(ByVal sValue As String) As String
        Return Replace(sValue, "'", "''")
    End Function

    ''' <summary>
    ''' Saves the user, then replaces that user's authorisation rows with the grid contents. The
    ''' checks run in order, and each runs only while no earlier check has failed, so one message
    ''' appears at a time. For example, with both id and name empty only the id warning is shown and
    ''' misErrors ends at 1.
    ''' </summary>
    Private Sub cmdsav_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSav.Click
        Dim dt As DataTable
        misErrors = vbEmpty
        Dim jj As Integer
        ' EndEdit commits a grid checkbox that is still being edited, so the loop below reads its
        ' new value.
        DataGridView1.EndEdit()
        If misErrors <= 0 And Len(Trim(userid.Text)) <= 0 Then
            MsgBox("User Id not properly entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(username.Text)) <= 0 Then
            MsgBox("User Name not properly entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(emailid.Text)) <= 0 Then
            MsgBox("eMail Id not properly entered!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors <= 0 And Len(Trim(userpwd.Text)) <= 0 Then
            MsgBox("User Password not written correctly!", MsgBoxStyle.OkOnly, "WARNING")
            misErrors = misErrors + 1
        End If
        If misErrors > 0 Then
            username.Focus()
            Exit Sub
        End If
        mQuery = "Select * from ADUsers where userid='" & SqlText(userid.Text) & "' "
        dt = ADWebAPIs.adusers_getdata(Trim(userid.Text))
        ' A row for this id while CurRec is vbEmpty means a new or copied entry would clash with
        ' an existing user, so the save stops before anything is written.
        If dt.Rows.Count > 0 And CurRec = vbEmpty Then
            MsgBox("User Id already exists!", MsgBoxStyle.OkOnly, "WARNING")
            userid.Focus()
            Exit Sub
        End If
        ' When no row exists, a minimal row is inserted first, so the single UPDATE below fills
        ' every column for both new and existing users.
        If dt.Rows.Count <= 0 Then
            mQuery = "Insert Into ADUsers"
            mQuery = mQuery & "(userid,iscancel) "
            mQuery = mQuery & "values('" & SqlText(userid.Text) & "',"
            mQuery = mQuery & "0"
            mQuery = mQuery & ")"
            sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
            If Len(Trim(sErrMessage)) > 0 Then
                MsgBox(sErrMessage & " " & mQuery)
                Exit Sub
            End If
        End If
        mQuery = "Update ADUsers Set username='" & SqlText(username.Text) & "',"
        mQuery = mQuery & "userpwd='" & SqlText(userpwd.Text) & "',"
        mQuery = mQuery & "emailid='" & SqlText(emailid.Text) & "',"
        mQuery = mQuery & "usertype='" & IIf(usertype.Checked = True, "A", "O") & "',"
        ' defaultmodule, brancode and noofbdays are written as fixed values on every save,
        ' replacing whatever the row held.
        mQuery = mQuery & "defaultmodule='HM',"
        mQuery = mQuery & "brancode=1,"
        mQuery = mQuery & "bdateentry=" & IIf(bdateentry.Checked = True, 1, 0) & ","
        mQuery = mQuery & "noofbdays=365,"
        mQuery = mQuery & "Appalow_cons1=" & IIf(Appalow_cons1.Checked = True, 1, 0) & ","
        mQuery = mQuery & "inactive=" & IIf(Inactive.Checked = True, "1", "0") & ","
        ' The inactivity user and date come from the labels stamped by Inactive_CheckedChanged.
        ' When the box is unchecked, they are written as empty strings and userstatus becomes
        ' ACTIVE.
        If Inactive.Checked = True Then
            mQuery = mQuery & "inactuser='" & SqlText(inactuser.Text) & "',"
            mQuery = mQuery & "inactdate='" & SqlText(inactdate.Text) & "',"
            mQuery = mQuery & "userstatus='INACTIVE',"
        Else
            mQuery = mQuery & "inactuser='',inactdate='',"
            mQuery = mQuery & "userstatus='ACTIVE',"
        End If
        mQuery = mQuery & "iscancel=0 Where userid='" & SqlText(userid.Text) & "'"
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        If Len(Trim(sErrMessage)) > 0 Then
            MsgBox(sErrMessage & " " & mQuery)
            Exit Sub
        End If
        ' These two updates fill NULLs across every row of adusers, not only this user's. Their
        ' error text is overwritten by the next statement, so a failure here does not stop the
        ' save.
        mQuery = "update adusers set userinvisible=0 where userinvisible is null "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)

        mQuery = "update adusers set repodatelimit='20210701' where repodatelimit is null "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)

        ' Authorisation is saved by deleting every row for the user and inserting one row per grid
        ' row. If the delete returns an error, the loop exits on its first pass and the save is
        ' reported as failed.
        mQuery = "delete from aduserauth where userid='" & SqlText(userid.Text) & "' "
        sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
        For jj = 0 To Me.DataGridView1.Rows.Count - 1
            If Len(Trim(sErrMessage)) <= 0 Then
                mQuery = "Insert Into aduserauth(userid,menuid,"
                mQuery = mQuery & "alowview,alowadd,alowedt,alowdel,alowprnt,alowchck,"
                mQuery = mQuery & "iscancel,audtuser,audtdate) "
                mQuery = mQuery & "values('" & SqlText(userid.Text) & "',"
                ' Cell indices follow the column order set in SetupGridView: index 1 is menuid,
                ' and 3 to 7 are view, add, edit, delete and print.
                mQuery = mQuery & "'" & Me.DataGridView1.Rows(jj).Cells(1).Value & "',"
                ' NULL becomes an empty string, for which Val gives 0, so only a non-zero cell is
                ' stored as 1. A cell holding 1 from the bulk buttons appends "1,".
                If Val(IIf(IsDBNull(DataGridView1.Rows(jj).Cells(3).Value), "", DataGridView1.Rows(jj).Cells(3).Value)) <> 0 Then
                    mQuery = mQuery & "1,"
                Else
                    mQuery = mQuery & "0,"
                End If
                If Val(IIf(IsDBNull(DataGridView1.Rows(jj).Cells(4).Value), "", DataGridView1.Rows(jj).Cells(4).Value)) <> 0 Then
                    mQuery = mQuery & "1,"
                Else
                    mQuery = mQuery & "0,"
                End If
                If Val(IIf(IsDBNull(DataGridView1.Rows(jj).Cells(5).Value), "", DataGridView1.Rows(jj).Cells(5).Value)) <> 0 Then
                    mQuery = mQuery & "1,"
                Else
                    mQuery = mQuery & "0,"
                End If
                If Val(IIf(IsDBNull(DataGridView1.Rows(jj).Cells(6).Value), "", DataGridView1.Rows(jj).Cells(6).Value)) <> 0 Then
                    mQuery = mQuery & "1,"
                Else
                    mQuery = mQuery & "0,"
                End If
                If Val(IIf(IsDBNull(DataGridView1.Rows(jj).Cells(7).Value), "", DataGridView1.Rows(jj).Cells(7).Value)) <> 0 Then
                    mQuery = mQuery & "1,"
                Else
                    mQuery = mQuery & "0,"
                End If
                ' alowchck and iscancel are always written as 0, followed by the current user and
                ' the time formatted as yyyy-MM-dd HH:mm for audit.
                mQuery = mQuery & "0,"
                mQuery = mQuery & "0," & "'" & sUserId & "','" & Format(Now(), "yyyy-MM-dd HH:mm") & "')"
                sErrMessage = Exec_SQL(dsnCompType, dsnCompStr, mQuery)
            Else
                ' The first failed insert ends the loop, so the later menu rows are not written.
                Exit For
            End If
        Next
        If Len(Trim(sErrMessage)) > 0 Then
            misErrors = misErrors + 1
        End If
        ' misErrors is 0 once validation has passed, so only the authorisation failure counted
        ' just above reaches this message.
        If misErrors <> vbEmpty Then
            MsgBox("Saving Failed..." & Trim(sErrMessage))
            Exit Sub
        End If
        ' After a successful save the record exists, so CurRec becomes vbNull and the form returns
        ' to browse mode without reloading from the database.
        AddMode = vbEmpty
        CurRec = vbNull
        ActiForm()
    End Sub

    ''' <summary>
    ''' Discards unsaved input by returning to browse mode and reloading from the database. If
    ''' oldCode is empty, the id already in the box is reloaded instead.
    ''' </summary>
    Private Sub cmdrev_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRev.Click
        CurRec = vbEmpty
        AddMode = vbEmpty
        If Len(Trim(oldCode)) > 0 Then userid.Text = oldCode
        InitReco()
    End Sub

    ''' <summary>
    ''' Moves to the user id that adusers_getdata_next returns after the current one; with no next
    ''' row, the current id is simply reloaded. Any unsaved edit is dropped because AddMode is reset
    ''' first.
    ''' </summary>
    Private Sub cmdnxt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNext.Click
        CurRec = vbEmpty
        AddMode = vbEmpty
        Dim dt As DataTable = ADWebAPIs.adusers_getdata_next(Trim(userid.Text))
        If dt.Rows.Count >= 1 Then
            If Not IsDBNull(dt.Rows(0).Item("userid")) Then
                userid.Text = dt.Rows(0).Item("userid")
            End If
        End If
        InitReco()
    End Sub

    ''' <summary>
    ''' Works like cmdnxt_Click, but uses adusers_getdata_prev to step backwards.
    ''' </summary>
    Private Sub cmdprv_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdPrev.Click
        CurRec = vbEmpty
        AddMode = vbEmpty
        Dim dt As DataTable = ADWebAPIs.adusers_getdata_prev(Trim(userid.Text))
        If dt.Rows.Count >= 1 Then
            If Not IsDBNull(dt.Rows(0).Item("userid")) Then
                userid.Text = dt.Rows(0).Item("userid")
            End If
        End If
        InitReco()

    End Sub
    Private Sub cmdext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExt.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' HelpShow returns the chosen user id, or an empty string, which counts as no choice and
    ''' leaves the form unchanged. A choice switches to browse mode and reloads, and InitReco then
    ''' sets CurRec again.
    ''' </summary>
    Private Sub cmdFind_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdFind.Click
        Dim sCode As String = ""
        sCode = HelpShow("userid", Me.Name, "", "userid")
        If Len(Trim(sCode)) = 0 Then
            Exit Sub
        End If

        userid.Text = sCode
        AddMode = vbEmpty
        InitReco()
    End Sub

    ''' <summary>
    ''' Rebuilds the eight grid columns on every load, and Columns.Clear keeps them from being
    ''' duplicated. AutoGenerateColumns is off, so only these columns bind, by DataPropertyName.
    ''' cmdsav_Click and the bulk buttons index cells by these positions.
    ''' </summary>
    Private Sub SetupGridView()
        Dim col1 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim col2 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        Dim col3 As DataGridViewTextBoxColumn = New DataGridViewTextBoxColumn
        ' The five permission columns are checkboxes with a Decimal value type, matching the 0 and
        ' 1 values that are stored and set by the bulk buttons.
        Dim col4 As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
        Dim col5 As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
        Dim col6 As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
        Dim col7 As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn
        Dim col8 As DataGridViewCheckBoxColumn = New DataGridViewCheckBoxColumn

        With col1
            .HeaderText = "#."
            .DataPropertyName = "RowId"
            .Name = "rowid"
            .Width = 35
            .ValueType = GetType(Double)
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With
        With col2
            .HeaderText = "MenuId"
            .DataPropertyName = "menuid"
            .Name = "menuid"
            .ValueType = GetType(String)
            .Width = 75
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        End With
        With col3
            .HeaderText = "Description"
            .DataPropertyName = "menudesc"
            .Name = "menudesc"
            .ValueType = GetType(String)
            .Width = 200
            .ReadOnly = True
            .Frozen = False
            .Resizable = True
            .SortMode = DataGridViewColumnSortMode.NotSortable
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleLeft

        End With
        With col4
            .HeaderText = "View"
            .DataPropertyName = "alowview"
            .Name = "alowview"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With
        With col5
            .HeaderText = "Add"
            .DataPropertyName = "alowadd"
            .Name = "alowadd"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With
        With col6
            .HeaderText = "Edit"
            .DataPropertyName = "alowedt"
            .Name = "alowedt"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With
        With col7
            .HeaderText = "Delete"
            .DataPropertyName = "alowdel"
            .Name = "alowdel"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With
        With col8
            .HeaderText = "Print"
            .DataPropertyName = "alowprnt"
            .Name = "alowprnt"
            .Width = 50
            .ReadOnly = False
            .Frozen = False
            .Resizable = True
            .ValueType = GetType(Decimal)
            .DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        End With
        With DataGridView1
            .AllowUserToAddRows = False
            .AllowUserToDeleteRows = False
            .AutoGenerateColumns = False
            .AllowUserToResizeColumns = True


            .Columns.Clear()
            .Columns.Add(col1)
            .Columns.Add(col2)
            .Columns.Add(col3)
            .Columns.Add(col4)
            .Columns.Add(col5)
            .Columns.Add(col6)
            .Columns.Add(col7)
            .Columns.Add(col8)

            .Refresh()
        End With
    End Sub

    ''' <summary>
    ''' The grid binds to the table's DefaultView, so values typed or set in the grid are held in
    ''' dtTable until cmdsav_Click reads them back from the grid rows.
    ''' </summary>
    Private Sub PopulateDataGridView()
        SetupGridView()
        dtTable = ADWebAPIs.aduserauth_getdata(Trim(userid.Text))
        DataGridView1.DataSource = dtTable.DefaultView

    End Sub
    ''' <summary>
    ''' Handling DataError keeps the grid from showing its default error dialog when a cell value
    ''' cannot be formatted or parsed.
    ''' </summary>
    Private Sub DataGridView1_DataError(ByVal sender As Object, ByVal e As DataGridViewDataErrorEventArgs) Handles DataGridView1.DataError
        e.Cancel = True
    End Sub
    Private Sub cmdrefr1_Click(sender As Object, e As EventArgs)
        PopulateDataGridView()
    End Sub

    ''' <summary>
    ''' Grants View on every menu row by setting column 3 to 1. Like the other bulk buttons, it
    ''' changes only the grid, and nothing is stored until Save.
    ''' </summary>
    Private Sub BView_Click(sender As Object, e As EventArgs) Handles BView.Click
        For I = 0 To Me.DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells(3).Value = 1
        Next
    End Sub

    ''' <summary>
    ''' Works like BView_Click, for the Add column at index 4.
    ''' </summary>
    Private Sub BAdd_Click(sender As Object, e As EventArgs) Handles BAdd.Click
        For I = 0 To Me.DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells(4).Value = 1
        Next
    End Sub

    ''' <summary>
    ''' Works like BView_Click, for the Edit column at index 5.
    ''' </summary>
    Private Sub BEdt_Click(sender As Object, e As EventArgs) Handles BEdt.Click
        For I = 0 To Me.DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells(5).Value = 1
        Next
    End Sub

    ''' <summary>
    ''' Works like BView_Click, for the Delete column at index 6.
    ''' </summary>
    Private Sub BDel_Click(sender As Object, e As EventArgs) Handles BDel.Click
        For I = 0 To Me.DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells(6).Value = 1
        Next
    End Sub

    ''' <summary>
    ''' Works like BView_Click, for the Print column at index 7.
    ''' </summary>
    Private Sub BPrnt_Click(sender As Object, e As EventArgs) Handles BPrnt.Click
        For I = 0 To Me.DataGridView1.Rows.Count - 1
            DataGridView1.Rows(I).Cells(7).Value = 1
        Next
    End Sub

    ''' <summary>
    ''' Starts a new entry from the current one. The fields and id are cleared here rather than
    ''' through InitReco, so the grid is not reloaded and the permissions of the user on screen
    ''' carry over to the new id when saved.
    ''' </summary>
    Private Sub cmdCopy_Click(sender As Object, e As EventArgs) Handles cmdCopy.Click
        If AddMode = vbEmpty Then
            AddMode = vbNull
            CurRec = vbEmpty
            oldCode = userid.Text
            userid.Text = ""
            isCancel.Visible = False
            islocked.Visible = False
            username.Text = ""
            userpwd.Text = ""
            emailid.Text = 0
            usertype.Checked = False
            Inactive.Checked = False
            bdateentry.Checked = True
            Appalow_cons1.Checked = False
            ActiForm()
        End If
    End Sub

    ''' <summary>
    ''' Stamps the current user and time only while adding or editing, so loading a record in browse
    ''' mode leaves the stored values alone. Unchecking the box leaves the labels as they are;
    ''' cmdsav_Click writes empty values in that case.
    ''' </summary>
    Private Sub Inactive_CheckedChanged(sender As Object, e As EventArgs) Handles Inactive.CheckedChanged
        If AddMode >= 1 Then
            If Inactive.Checked = True Then
                inactuser.Text = sUserId
                inactdate.Text = Now()
            End If
        End If
    End Sub

End Class
