Imports System.Configuration

Module Startup
    'The session: the signed-in user and their rights on this screen's menu
    Public sComponentPath As String = ""
    Public sCompName As String = ""
    Public sUserId As String = ""
    Public sMenudesc As String = ""
    Public sAccess As String = ""

    Public Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        With ConfigurationManager.AppSettings
            ' The four settings are read once before any window opens, and LoadSession fills the
            ' session globals before ADUserMang is built.
            LoadSession(.Item("DbEngine"), .Item("ConnectionString"), .Item("UserId"), .Item("MenuId"))
        End With
        Application.Run(New ADUserMang)
    End Sub

    Friend Sub LoadSession(ByVal mEngine As String, ByVal mConnStr As String, ByVal mUserId As String, ByVal mMenuId As String)
        Dim dt As DataTable
        ' The engine and connection string are stored first, ahead of the company and rights
        ' lookups below.
        dsnCompType = mEngine
        dsnCompStr = mConnStr
        sUserId = mUserId
        sComponentPath = Application.StartupPath
        ' Each session field is cleared before it is looked up again, so a repeated call keeps
        ' nothing from the previous user or database; every test's Reset makes such a call.
        sCompName = ""
        dt = ADWebAPIs.ADCompany_getdata("")
        If dt.Rows.Count > 0 Then sCompName = IIf(IsDBNull(dt.Rows(0).Item("compname")), "", dt.Rows(0).Item("compname"))
        sMenudesc = ""
        sAccess = ""
        For Each row As DataRow In ADWebAPIs.aduserauth_getdata(mUserId).Rows
            If row.Item("menuid") = mMenuId Then
                sMenudesc = row.Item("menudesc")
                ' For the matching menu, sAccess gets one digit per right in this order: add,
                ' edit, delete, print. The view right is not included. For example, rights
                ' 1,0,1,0,0 for view, add, edit, delete and print give "0100".
                For Each mRight As String In {"alowadd", "alowedt", "alowdel", "alowprnt"}
                    '1 or 0, whether the engine hands the right over as Boolean or as a number
                    sAccess = sAccess & IIf(IsDBNull(row.Item(mRight)) OrElse Not CBool(row.Item(mRight)), 0, 1)
                Next
            End If
        Next
    End Sub
End Module
