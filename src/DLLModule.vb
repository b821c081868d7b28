''' <summary>
''' Holds the session's global state as public module fields (company, branch, user, working dates,
''' formats, paths and flags) and fills some of them from the database. Para2Var parses a tagged
''' parameter string into the connection type and string, company and branch codes, user id, menu
''' and form details and the access string. The Init routines then query adsetup, adcompany,
''' adbranches and adusers through getdata using those fields, so Para2Var must run before them.
''' InitSetup calls InitComp itself, and the private mQuery text is shared scratch space rewritten
''' by several routines.
''' </summary>
Module DLLModule
    Public sAccess As String
    Public sLinkDoc As String
    Public sisDemo As Boolean
    Public sisValidity As Boolean
    Public sValidDate As Date
    Public sMenuid, sMenudesc As String
    Public sModuleId As String
    Public sFormname As String
    Public sFormpara As String
    Public sMenuTag As String
    Public sDLLName As String
    Public sCompSetup As Integer
    Public sCompCode As String
    Public sCompId, sCompName, sCompaddr, sCompcity, sCompntnno, sCompgstno, sCompemailid As String
    Public sComptelno, sCompfaxno, sCompContPerson, sCompUrl As String
    Public sCompCountry As String
    Public sCompLocked As Integer
    Public sCompLogo, sCompBg As String
    Public sBranId, sAddress, sCity, sNtnno, sGstno, sEmailid As String
    Public sTelno, sFaxno, sContPerson, sCountry As String
    Public sBranSetup As Integer
    Public sBranCode, sBranDesc As String
    Public sTranCurr As String
    Public sBaseCurr As String
    Public sDefaExrate As Double
    Public sMobileNo As String
    Public sPrntLogo, sDispBg As Integer
    Public sUserId As String
    Public sUserpwd As String
    Public sUserName, sUserTag, sUserType As String
    Public sDefaultModule As String
    Public sSuperUserid As String
    Public sSuperUserpwd As String
    Public sLoginOk As Boolean = False
    Public sisCallObj As Boolean = False
    Public sModSales, sModAccounts As Integer
    Public sModFinancials As Integer
    Public sModInventory, sModAdmin As Integer
    Public sEditInvRO, sEditPubRO, sGLPosting As Integer
    Public sActReminder As Double
    Public sBranCons As Double
    Public sUserSetup As Integer
    Public sEditPeriod, sEditVochdate As Integer
    Public sUserstup As Integer
    Public sUserDesg As String
    Public sUserDept, sUserDeptDesc As String
    Public sProjectId, sProjectName As String
    Public sProjVersion As String
    Public sRepoName, sRepoPara, sRepoTitle As String
    Public sVochType, sVochDesc As String
    Public slastupDt As Date
    Public sErrMessage As String
    Public sCommParameters As String
    Public sTodayDate As Date
    Public mdatefm As Date
    Public mdateto As Date
    Public mcalcdate As Date
    Public sLoginDate As Date
    Public sSystChck As String
    Public mlinkvochno As String
    Public sDtFormat, sDtFormatMMM, sDtFmtSaveTm, sDtFmtSave, sTimeFmt As String
    Public sDtMask, sDtEmpty, sDtBlank, sDtString, sDtQuery As String
    Public sAuthPwd As Boolean
    Public sIsErrors As Double
    Public sErrMsg, sStartupPath As String
    Public mstrPass As String
    Public snoofbranches As Integer = 0
    Public dtbranches As DataTable
    Public sbranlist As String = ""
    Public sDTDefaultFMT, sdtqueryiso As String
    Public sFindAutoRefr As Boolean = False
    Public stopfindnumbers As Integer = 100
    Public sPickDate As String
    Public sFindAcctCode As String = ""
    Public sComponentPath As String = ""
    ''' <summary>
    ''' Rewritten by InitComp, InitBranch and GetSalePersons, so it only ever holds the most
    ''' recently built query.
    ''' </summary>
    Private mQuery As String = ""
    Private mErr As String = ""
    Public sSmtpAddress, semailfrom As String
    Public spassword, scompnameprint As String

    ''' <summary>
    ''' Stamps the working dates with the current time and resolves the component folder. It then
    ''' loads the company through InitComp and caches every branch, sorted by description, with its
    ''' count.
    ''' </summary>
    Public Sub InitSetup()
        sSuperUserpwd = "<SUPERUSER_PASSWORD>"
        mdatefm = Now
        mdateto = Now
        mcalcdate = Now
        sTodayDate = Now
        sStartupPath = Trim(My.Computer.FileSystem.CurrentDirectory)
        sComponentPath = ""
        Dim dtl As DataTable = getdata(dsnCompType, dsnCompStr, "select * from adsetup")
        If dtl.Rows.Count > 0 Then
            If IsDBNull(dtl.Rows(0).Item("componentpath")) = False Then
                ' Only the first adsetup row is read, and a null componentpath leaves the empty
                ' default in place.
                sComponentPath = Trim(dtl.Rows(0).Item("componentpath"))
            End If
        End If
        ' Because of Trim, a path of only spaces also falls back. For example, startup directory
        ' C:\App gives C:\App\components.
        If Len(Trim(sComponentPath)) <= 0 Then sComponentPath = sStartupPath & "\components"
        InitComp()
        dtbranches = getdata(dsnCompType, dsnCompStr, "select * from adbranches order by brandesc")
        snoofbranches = dtbranches.Rows.Count
        ' Copied after InitComp so it takes the freshly loaded company name, or empty when no
        ' company row matched.
        scompnameprint = sCompName
    End Sub
    ''' <summary>
    ''' Resets the user fields, then looks up sUserId. sUserSetup becomes 1 only when a row exists,
    ''' and only usertype is read back, with a null value becoming "O".
    ''' </summary>
    Public Sub InitUser()
        Dim dtl As DataTable
        sUserType = ""
        sUserSetup = 0
        sDefaultModule = ""
        sActReminder = 0
        sBranCons = 0
        sEditPeriod = 0
        sEditVochdate = 0
        ' Backslashes and single quotes are doubled before being placed inside the quoted literal.
        ' For example, O'Neil becomes O''Neil.
        dtl = getdata(dsnCompType, dsnCompStr, "Select * from adusers where userid='" & Replace(Replace(sUserId, "\", "\\"), "'", "''") & "' ")
        If dtl.Rows.Count > 0 Then
            sUserSetup = 1
            sUserType = IIf(IsDBNull(dtl.Rows(0).Item("usertype")) = True, "O", dtl.Rows(0).Item("usertype"))
        End If
    End Sub
    ''' <summary>
    ''' sCompCode is appended without quotes, so compcode is matched as a number. With no matching
    ''' row, the id and name stay empty and sCompSetup stays 0.
    ''' </summary>
    Public Sub InitComp()
        Dim dtl As DataTable
        sCompId = "" : sCompName = "" : sCompSetup = 0
        mQuery = "Select * from adcompany where compcode=" & sCompCode & " "
        dtl = getdata(dsnCompType, dsnCompStr, mQuery)
        If dtl.Rows.Count > 0 Then
            sCompSetup = 1
            sCompId = IIf(IsDBNull(dtl.Rows(0).Item("compid")) = True, "", dtl.Rows(0).Item("compid"))
            sCompName = Trim(IIf(IsDBNull(dtl.Rows(0).Item("compname")) = True, "", dtl.Rows(0).Item("compname")))
        End If
    End Sub
    ''' <summary>
    ''' Same pattern as InitComp: brancode is compared unquoted, and sBranSetup is 1 only when a row
    ''' is found.
    ''' </summary>
    Public Sub InitBranch()
        Dim dtl As DataTable
        sBranDesc = "" : sBranSetup = 0
        mQuery = "Select * from adbranches where brancode=" & sBranCode & " "
        dtl = getdata(dsnCompType, dsnCompStr, mQuery)
        If dtl.Rows.Count > 0 Then
            sBranSetup = 1
            sBranDesc = Trim(IIf(IsDBNull(dtl.Rows(0).Item("brandesc")) = True, "", dtl.Rows(0).Item("brandesc")))
        End If
    End Sub
    ''' <summary>
    ''' Sets defaults first, then replaces each one with the element GetElement extracts from the
    ''' tagged string. That string names the connection that every later query in this module uses.
    ''' </summary>
    Public Sub Para2Var(ByVal s_formtag)
        dsnCompType = "" : dsnCompStr = "" : sCompCode = 1 : sBranCode = 1
        sUserId = "" : sMenudesc = "" : sFormname = "" : sFormpara = ""
        sAccess = "11111" : sLinkDoc = ""

        dsnCompType = CommModule.GetElement(s_formtag, "<CTYPE>", "</CTYPE>")
        dsnCompStr = GetElement(s_formtag, "<CSTR>", "</CSTR>")
        ' Val turns the tag text into a number, which is stored back into a String. For example,
        ' <CID>3</CID> leaves sCompCode as "3", and non-numeric text gives "0".
        sCompCode = Val(GetElement(s_formtag, "<CID>", "</CID>"))
        sBranCode = Val(GetElement(s_formtag, "<BID>", "</BID>"))
        sUserId = GetElement(s_formtag, "<UID>", "</UID>")
        sMenudesc = GetElement(s_formtag, "<MDES>", "</MDES>")
        sFormname = GetElement(s_formtag, "<FNAM>", "</FNAM>")
        sFormpara = GetElement(s_formtag, "<FPAR>", "</FPAR>")
        sAccess = GetElement(s_formtag, "<ACCESS>", "</ACCESS>")
        sLinkDoc = GetElement(s_formtag, "<LINKDOC>", "</LINKDOC>")

    End Sub
    ''' <summary>
    ''' Returns the description and code of the SALES PERSONS accounts with ctrldetl 2 for the given
    ''' branch, ordered by description. It also overwrites mQuery.
    ''' </summary>
    Function GetSalePersons(ByVal M_brancode As Integer) As DataTable
        mQuery = "select acctdesc,acctcode from glaccts "
        mQuery = mQuery & "where accttype='SALES PERSONS' "
        mQuery = mQuery & "and ctrldetl=2 and brancode=" & M_brancode & " "
        mQuery = mQuery & "order by acctdesc"
        GetSalePersons = getdata(dsnCompType, dsnCompStr, mQuery)
    End Function
End Module
