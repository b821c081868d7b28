''' <summary>
''' Calls Para2Var and InitSetup directly, without the form, to check that the tags land in the
''' shared variables and that InitSetup reads the company and branch count. Also checks that a
''' failed connection leaves empty values and its message instead of throwing.
''' </summary>
Public Class SetupTests
    Public Sub New()
        ResetData()
    End Sub

    <Fact>
    Public Sub Para2VarAndInitSetupReadTheTagsAndTheDatabase()
        ' CID "12abc" yields "12", and the missing ACCESS tag leaves sAccess as "".
        Para2Var("<CTYPE>MYSQL</CTYPE><CSTR>" & ConnStr & "</CSTR><CID>12abc</CID><BID>2</BID><UID>tester</UID><MDES>Customers</MDES><FNAM>GLCHRTDETL</FNAM><FPAR>CUSTOMERS</FPAR>")
        Assert.Equal(ConnStr, dsnCompStr)
        Assert.Equal("12", sCompCode)
        Assert.Equal("2", sBranCode)
        Assert.Equal("CUSTOMERS", sFormpara)
        Assert.Equal("", sAccess)
        InitSetup()
        Assert.Equal("Test Company", sCompName)
        Assert.Equal(3, snoofbranches)
    End Sub

    <Fact>
    Public Sub ADatabaseErrorGivesEmptyDataAndItsMessage()
        ' With a wrong password, getdata keeps the error in sErrMessage and exec_sql returns it,
        ' so the delete removes nothing.
        Para2Var("<CTYPE>MYSQL</CTYPE><CSTR>" & Replace(ConnStr, "Pwd=glchrtdetl", "Pwd=wrong") & "</CSTR><CID>12</CID>")
        InitSetup()
        Assert.Equal("", sCompName)
        Assert.Equal(0, snoofbranches)
        Assert.Contains("Access denied", sErrMessage)
        Assert.Contains("Access denied", exec_sql(dsnCompType, dsnCompStr, "delete from glaccts"))
        Assert.Equal(8L, Sql("select count(*) from glaccts"))
    End Sub
End Class
