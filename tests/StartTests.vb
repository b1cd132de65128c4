Public Class StartTests
    <Fact>
    Public Sub UpgradeBringsTheShippedDatabaseTo2214Once()
        FreshDb(upgraded:=False)
        ' The doubled quote is SQL escaping, so the stored name is Acme 'Ltd'; the two-line
        ' address comes back in CoAddress1 with its line break as one space.
        Sql("INSERT INTO CoDetails (CoName, CoAddress, CoTel, CoFax, CoEmail, LogoDir) VALUES ('Acme ''Ltd''', 'Line 1" & vbCrLf & "Line 2', '555', '556', 'a@b.c', '')")
        Sql("INSERT INTO BankDetails (BankName, BankCode) VALUES ('First Bank', 'FB')")
        Sql("INSERT INTO Register (Name, Code) VALUES ('x', 'y')")

        Assert.True(General.CheckDatabaseVersion())

        Assert.Equal("2.2.1.4", Scalar("SELECT DbV FROM DBVersion"))
        Assert.Equal("A4", Scalar("SELECT PrinterPaperSize FROM BankDetails"))
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM ChequeBooks"))
        Assert.Equal(0L, Scalar("SELECT COUNT(*) FROM Register"))
        Assert.Equal("Acme 'Ltd'", Scalar("SELECT CoName FROM UserContact"))
        Assert.Equal("Line 1 Line 2", Scalar("SELECT CoAddress1 FROM UserContact"))
        Assert.Equal("a@b.c", Scalar("SELECT CoEmail FROM UserContact"))

        ' A second run must not add another version row or another contact row.
        General.CheckDatabaseVersion()
        Assert.Equal("2.2.1.4", Scalar("SELECT DbV FROM DBVersion"))
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM UserContact"))
        Assert.Equal(1L, Scalar("SELECT COUNT(*) FROM DBVersion"))
    End Sub
End Class
