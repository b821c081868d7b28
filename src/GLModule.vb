Imports System.Data.OleDb
Imports MySql.Data.MySqlClient

Module GLModule
    ''' <summary>
    ''' Shared by GetCtrlAccounts and GetGLBalance, each of which rebuilds it in full before passing
    ''' it to getdata, so its earlier value never carries into a new query.
    ''' </summary>
    Dim mQuery As String
    Dim mstrPass As String
    Dim mvochtype As String
    Dim mvochno As String

    Public Function GetBranches() As DataTable
        ' Rows whose iscancel is NULL, zero or negative are kept, and any positive value excludes
        ' the row; the lookups below apply the same filter.
        Return getdata(dsnCompType, dsnCompStr, "select * from adbranches where (iscancel is null or iscancel<=0) order by brandesc")
    End Function
    Public Function GetAcctGroup() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select acctgroup from glacctgroup where (iscancel is null or iscancel<=0) order by acctgroup")
    End Function
    Public Function GetAcctType() As DataTable
        Return getdata(dsnCompType, dsnCompStr, "select AcctType from glAcctType where (iscancel is null or iscancel<=0) order by accttype")
    End Function
    Public Function GetCtrlAccounts(m_accttype) As DataTable
        ' A blank or whitespace-only type lists every control; otherwise single quotes are doubled
        ' so the value stays one SQL literal, e.g. O'Neil becomes 'O''Neil'.
        If Len(Trim(m_accttype)) > 0 Then
            mQuery = "select ctrldesc,ctrlcode from glcontrols where (iscancel is null or iscancel<=0) and accttype='" & Replace(CStr(m_accttype), "'", "''") & "' order by ctrldesc"
        Else
            mQuery = "select ctrldesc,ctrlcode from glcontrols where (iscancel is null or iscancel<=0) order by ctrldesc"
        End If
        Return getdata(dsnCompType, dsnCompStr, mQuery)
    End Function
    Public Function GetCustomers(MBranList As String) As DataTable
        ' MBranList is placed inside IN(...) as given, so callers must pass a ready list of
        ' comma-separated SQL literals such as '01','02'.
        Return getdata(dsnCompType, dsnCompStr, "select * from glaccts where (iscancel is null or iscancel<=0) and brancode in(" & MBranList & ") and accttype='CUSTOMERS' and ctrldetl=2 order by acctdesc")
    End Function
    Public Function GetGLBalance(MBranList As String, m_glcode As String) As Double
        Dim dtst As DataTable
        Dim mBal As Double = 0.0
        Dim mGlCodeSafe As String = Replace(m_glcode, "'", "''")
        ' The balance is the opening amounts, plus the signed transactions, plus linked debits,
        ' minus linked credits, for one account across the listed branches. For example, opening
        ' 100, transactions 50×1 and 20×-1, link debit 10 and link credit 5 give 100+50-20+10-5 =
        ' 135.
        mQuery = "select sum(dt.closamnt) as closamnt "
        mQuery = mQuery & "from ("
        mQuery = mQuery & "select sum(isnull(a.openamnt,0)) as closamnt "
        mQuery = mQuery & "from glaccts a "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) and a.brancode in(" & MBranList & ") and a.acctcode='" & mGlCodeSafe & "' "
        mQuery = mQuery & "union all "
        mQuery = mQuery & "select sum(isnull(a.amount,0)*a.drcrsign) as closamnt "
        mQuery = mQuery & "from gltran a "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) and a.brancode in(" & MBranList & ") and a.acctcode='" & mGlCodeSafe & "' "
        mQuery = mQuery & "union all "
        mQuery = mQuery & "select sum(isnull(a.dramount,0)) as closamnt "
        mQuery = mQuery & "from gltranlink a "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) and a.brancode in(" & MBranList & ") and a.dracctcode='" & mGlCodeSafe & "' "
        mQuery = mQuery & "union all "
        mQuery = mQuery & "select sum(isnull(a.cramount,0)*-1) as closamnt "
        mQuery = mQuery & "from gltranlink a "
        mQuery = mQuery & "where (a.iscancel is null or a.iscancel<=0) and a.brancode in(" & MBranList & ") and a.cracctcode='" & mGlCodeSafe & "' "
        ' The outer SUM adds the four partial sums and skips NULL parts from empty sources; it is
        ' NULL only when all four are NULL.
        mQuery = mQuery & ") dt "
        dtst = getdata(dsnCompType, dsnCompStr, mQuery)
        If dtst.Rows.Count >= 1 Then
            ' A NULL total, or no row at all, leaves the balance at 0.
            If IsDBNull(dtst.Rows(0)("closamnt")) = True Then
            Else
                mBal = Val(dtst.Rows(0)("closamnt"))
            End If
        End If
        Return mBal
    End Function
End Module
