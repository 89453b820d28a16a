''' <summary>
''' Each test starts from a TestDb. GetEmailInfo returns only True or False and leaves its values in
''' the shared parm_ globals. Flag 1 reads the mailbox prefix, account and receive server, with 110
''' when EMAIL_INF3 has no port. Flag 2 reads the recipients of the ship in cmdSCode; for an unknown
''' code it adds one blank EMAIL_INF2 row, and never a second. Flag 3 reads the send server, with
''' 587 for an empty port. Without a database path, the message names glbINIFilePath and the call
''' returns False. WriteTraceLog adds one Shift-JIS line and deletes the file for tomorrow's day.
''' </summary>
Public Class EmailSubTests

    <Fact>
    Public Sub Flag1ReadsTheUsersPrefixAndTheReceiveServer()
        Dim db As TestDb = TestDb.WithUserAndShips()
        db.Exec("EmailInf.mdb", "UPDATE EMAIL_INF3 SET PORT = NULL")

        Assert.True(GetEmailInfo(1))

        Assert.Equal("\\Mailbox\Inbox", parm_EMAIL_PRF)
        Assert.Equal("popuser", parm_USER_ACCT)
        Assert.Equal("poppass", parm_USER_PWD)
        Assert.Equal("pop.example.com", parm_MSVR_NAME)
        Assert.Equal(110, parm_MSVR_PORT)
    End Sub

    <Fact>
    Public Sub Flag2ReadsTheShipsRecipients()
        Dim db As TestDb = TestDb.WithUserAndShips()

        Assert.True(GetEmailInfo(2))

        Assert.Equal({"to1@ship", "cc1@ship", "cc2@ship", "cc3@ship", "mars@example.com"},
                     {parm_EMAIL_TO, parm_EMAIL_CC1, parm_EMAIL_CC2, parm_EMAIL_CC3, parm_EMAIL_TOMARS})
    End Sub

    <Fact>
    Public Sub Flag2InsertsAnUnknownShipAndClearsTheRecipients()
        Dim db As TestDb = TestDb.WithUserAndShips()
        GetEmailInfo(2)
        cmdSCode = "S777"

        Assert.True(GetEmailInfo(2))

        Assert.Equal({"", "", "", ""}, {parm_EMAIL_TO, parm_EMAIL_CC1, parm_EMAIL_CC2, parm_EMAIL_CC3})
        Assert.Equal("S777||||", db.Rows("SELECT * FROM EMAIL_INF2 WHERE SHIP_CODE = 'S777'"))
        Assert.True(GetEmailInfo(2))
        Assert.Equal(1, CInt(db.Rows("SELECT COUNT(*) FROM EMAIL_INF2 WHERE SHIP_CODE = 'S777'")))
    End Sub

    <Fact>
    Public Sub Flag3ReadsTheUsersSendServerWith587WhenThePortIsEmpty()
        Dim db As TestDb = TestDb.WithUserAndShips()
        db.Exec("EmailInf.mdb", "UPDATE EMAIL_INF1 SET PORT = NULL")

        Assert.True(GetEmailInfo(3))

        Assert.Equal({"smtp.example.com", "acct", "secret", "me@example.com"},
                     {parm_MSVR_NAME, parm_USER_ACCT, parm_USER_PWD, parm_EMAIL_FROM})
        Assert.Equal(587, parm_MSVR_PORT)
    End Sub

    <Fact>
    Public Sub NoDbPathShowsTheMessageAndReturnsFalse()
        Dim db As New TestDb(withPath:=False)
        Dim message As Func(Of String) = TestDb.Answer(glbAPPTITLE, AddressOf TestDb.PressOK)

        Assert.False(GetEmailInfo(1))

        Assert.Equal("File(" & glbINIFilePath & ") is not found.", message())
    End Sub

    <Fact>
    Public Sub GetShipNameReadsMShip()
        Dim db As TestDb = TestDb.WithUserAndShips()

        Assert.Equal("First Ship", getShipName("S001"))
        Assert.Equal("", getShipName("S002"))
    End Sub

    <Fact>
    Public Sub WriteTraceLogAppendsALineAndRemovesTomorrowsFile()
        Dim folder As String = Path.Combine(Application.StartupPath, "Log")
        Dim today As String = Path.Combine(folder, "Email_TraceLog" & Now.ToString("dd") & ".log")
        Dim tomorrow As String = Path.Combine(folder, "Email_TraceLog" & Now.AddDays(1).ToString("dd") & ".log")
        Directory.CreateDirectory(folder)
        File.WriteAllText(tomorrow, "old")
        Dim before As Integer = If(File.Exists(today), File.ReadAllLines(today).Length, 0)

        WriteTraceLog("msg", New InvalidOperationException("boom"))

        Dim lines As String() = File.ReadAllLines(today, Text.Encoding.GetEncoding("Shift-JIS"))
        Assert.Equal(before + 1, lines.Length)
        Assert.Matches("^\d{4}/\d\d/\d\d \d\d:\d\d:\d\d\tmsg\tSystem.InvalidOperationException: boom$", lines.Last())
        Assert.False(File.Exists(tomorrow))
    End Sub

End Class
