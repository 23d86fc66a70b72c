Option Explicit On
Module ADWebAPIs
    'each thread its own: web requests call these functions at the same time
    <ThreadStatic> Dim mQuery As String
    <ThreadStatic> Dim m_errmessage As String

    ''' <summary>
    ''' Doubles each single quote so that a value can sit inside a '...' SQL literal. For example,
    ''' O'Brien becomes O''Brien.
    ''' </summary>
    Private Function SqlText(ByVal mvalue As String) As String
        SqlText = Replace(mvalue, "'", "''")
    End Function

    'ADMODULES
    Public Function getADModules() As DataTable
        mQuery = "select distinct moduleid from admenu order by moduleid "
        getADModules = DBFunctions.GetData(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
    End Function


    'ADUSERS
    Public Function GetADUsers() As DataTable
        mQuery = "select * from adusers order by userid"
        GetADUsers = DBFunctions.GetData(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
    End Function

    'ADSETUP
    Public Function adsetup_getdata(ByVal msetupid As String) As DataTable
        ' The "1=1" lets optional filters be appended with "and". With a blank id, the setupid
        ' filter is left out and all rows come back, although msetupid is still passed for @p0.
        mQuery = "Select * from adsetup where 1=1 "
        If Len(Trim(msetupid)) > 0 Then mQuery = mQuery & "and setupid=@p0 "
        adsetup_getdata = DBFunctions.GetDataSeq(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery, msetupid)
    End Function
    Public Function adsetup_update(ByVal msetupid As String, ByVal mstrUpdate As String) As String
        mQuery = "Update adsetup "
        ' mstrUpdate is inserted verbatim as the SET list. For example, "a=1, b='x'" gives "Update
        ' adsetup set a=1, b='x' where setupid=@p0".
        mQuery = mQuery & "set " & mstrUpdate & " where setupid=@p0 "
        ' Returns the message from Exec_SQL. In this module, an empty message counts as success.
        m_errmessage = DBFunctions.Exec_SQL(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery, msetupid)
        adsetup_update = m_errmessage
    End Function


    'ADUSERS
    Public Function adusers_getdata(ByVal muserid As String) As DataTable
        mQuery = "Select userid,username,userpwd,emailid,usertype,bdateentry,noofbdays,defaultmodule,Appalow_cons1,entruser,entrdate,islocked,lockuser,lockdate,"
        mQuery += "inactive,inactuser,inactdate,iscancel,cancuser,cancuser,cancdate,updtuser,updtdate from adusers where 1=1 "
        ' A null userinvisible is treated as 0, so those users are listed.
        mQuery += "and isnull(userinvisible,0)<=0 "
        If Len(Trim(muserid)) > 0 Then mQuery = mQuery & "and userid='" & SqlText(muserid) & "' "
        mQuery += "order by userid "
        adusers_getdata = DBFunctions.GetDataSeq(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
    End Function
    Public Function adusers_getdata_next(ByVal muserid As String) As DataTable
        ' Returns the smallest userid that sorts after the given one. When there is none, the
        ' aggregate still returns one row, with a null userid. adusers_getdata_prev mirrors this
        ' with max and "<".
        mQuery = "Select min(userid) as userid from ADUsers where userid>'" & SqlText(muserid) & "' "
        adusers_getdata_next = DBFunctions.GetDataSeq(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
    End Function
    Public Function adusers_getdata_prev(ByVal muserid As String) As DataTable
        mQuery = "Select max(userid) as userid from ADUsers where userid<'" & SqlText(muserid) & "' "
        adusers_getdata_prev = DBFunctions.GetDataSeq(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
    End Function
    Public Function adusers_update(ByVal muserid As String, ByVal mstrUpdate As String) As String
        mQuery = "Update ADUsers "
        mQuery = mQuery & "set " & mstrUpdate & " where userid='" & SqlText(muserid) & "' "
        m_errmessage = DBFunctions.Exec_SQL(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
        adusers_update = m_errmessage
    End Function

    'ADCOMPANY
    Public Function ADCompany_getdata(ByVal mcompcode As String) As DataTable
        mQuery = "Select compcode,compname,regkey,compaddr,compcity,comptel,compntn,compgst,compemail,compcoun,iscancel "
        mQuery += "from ADCompany where 1=1 "

        If Len(Trim(mcompcode)) > 0 Then mQuery = mQuery & "and compcode='" & SqlText(mcompcode) & "' "
        mQuery += "order by compcode "
        ADCompany_getdata = DBFunctions.GetDataSeq(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
    End Function
    Public Function adcompany_update(ByVal mcompcode As String, ByVal mstrUpdate As String) As String
        ' Inserts an empty row for the code only when none exists. The update that follows runs
        ' only if the insert returned no message, so a new code is created and filled in one call.
        mQuery = "insert into adcompany(compcode) select '" & SqlText(mcompcode) & "' where not exists(select 1 from adcompany x where x.compcode='" & SqlText(mcompcode) & "') "
        m_errmessage = DBFunctions.Exec_SQL(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
        If Not (Len(Trim(m_errmessage)) > 0) Then
            mQuery = "Update adcompany "
            mQuery = mQuery & "set " & mstrUpdate & " where compcode='" & SqlText(mcompcode) & "' "
            m_errmessage = DBFunctions.Exec_SQL(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
        End If
        adcompany_update = m_errmessage
    End Function

    'ADUSERAUTH
    Public Function aduserauth_getdata(ByVal muserid As String) As DataTable
        mQuery = "Select a.menuid,a.menudesc,"
        mQuery += "b.alowview,b.alowadd,b.alowedt,b.alowdel,b.alowprnt "
        mQuery += "From admenu a "
        ' The user filter sits in the join condition rather than in the where clause. This keeps
        ' every listed menu, and menus without a permission row for the user show null rights.
        mQuery = mQuery & "left join aduserauth b on b.menuid=a.menuid and b.userid='" & SqlText(muserid) & "' "
        ' A null iscancel or notshow counts the same as 0, so those menus are included.
        mQuery += "where (a.iscancel is null or a.iscancel<=0) "
        mQuery += "and (a.notshow is null or a.notshow<=0) "
        mQuery += "order by a.menuid "
        aduserauth_getdata = DBFunctions.GetDataSeq(DBFunctions.dsnCompType, DBFunctions.dsnCompStr, mQuery)
    End Function

End Module
