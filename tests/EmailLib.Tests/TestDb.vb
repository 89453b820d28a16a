<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A folder with EmailInf.mdb and ADMAXC_DB.mdb made from the shipped schema and an INI file that
''' names it, with the globals that the calling program fills pointed at them.
''' </summary>
Friend Class TestDb
    Public ReadOnly Folder As String

    Public Sub New(Optional ByVal withPath As Boolean = True)
        Folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName()) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Folder)
        Dim schema As String = Path.GetDirectoryName(GetType(TestDb).Assembly.Location)
        Exec("EmailInf.mdb", File.ReadAllText(Path.Combine(schema, "EmailInf.sql")))
        Exec("ADMAXC_DB.mdb", File.ReadAllText(Path.Combine(schema, "ADMAXC_DB.sql")))
        File.WriteAllText(Folder & "EmailInf.ini", "[DB]" & vbLf & If(withPath, "PATH=" & Folder & vbLf, ""))
        glbAPPTITLE = "EmailLib Tests"
        glbINIFilePath = Folder & "EmailInf.ini"
        glbEmailinfDB = "EmailInf.mdb"
        glbLCL = "United States"
        cmdUserN = 1
        cmdSCode = "S001"
    End Sub

    ''' <summary>User 1 and ships S001 and S002 with their addresses; EMAIL_INF3 filled in.</summary>
    Public Shared Function WithUserAndShips() As TestDb
        Dim db As New TestDb()
        db.Exec("EmailInf.mdb", "INSERT INTO EMAIL_INF1 (ID, PRF, MAILSRV, PORT, ACCOUNT, PWD, FROMADDR) VALUES (?, ?, ?, ?, ?, ?, ?)",
                1, "\\Mailbox\Inbox", "smtp.example.com", 25, "acct", "secret", "me@example.com")
        db.Exec("EmailInf.mdb", "INSERT INTO EMAIL_INF2 (SHIP_CODE, [To], CC1, CC2, CC3) VALUES (?, ?, ?, ?, ?), (?, ?, ?, ?, ?)",
                "S002", "to2@ship", Nothing, Nothing, Nothing, "S001", "to1@ship", "cc1@ship", "cc2@ship", "cc3@ship")
        db.Exec("EmailInf.mdb", "UPDATE EMAIL_INF3 SET USERID = ?, PASSWD = ?, MAILSRV = ?, PORT = ?, INTERV = ?, SREQSADDR = ?",
                "popuser", "poppass", "pop.example.com", 995, 15, "mars@example.com")
        db.Exec("ADMAXC_DB.mdb", "INSERT INTO M_SHIP (SHIP_CODE, SHIP_NAME) VALUES (?, ?)", "S001", "First Ship")
        Return db
    End Function

    Public Sub Exec(ByVal database As String, ByVal sql As String, ParamArray values() As Object)
        Using connection As New SqliteConnection("Data Source=" & Folder & database), command As New SqliteCommand(sql, connection)
            connection.Open()
            For Each value As Object In values
                command.Parameters.Add(New SqliteParameter With {.Value = value})
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>The rows of a query as sqlite3 prints them: "a|b|c", one line a row.</summary>
    Public Function Rows(ByVal sql As String, Optional ByVal database As String = "EmailInf.mdb") As String
        Dim lines As New List(Of String)
        Using connection As New SqliteConnection("Data Source=" & Folder & database), command As New SqliteCommand(sql, connection)
            connection.Open()
            Using reader As SqliteDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim cells(reader.FieldCount - 1) As String
                    For i As Integer = 0 To reader.FieldCount - 1
                        cells(i) = Convert.ToString(reader(i))
                    Next
                    lines.Add(String.Join("|", cells))
                End While
            End Using
        End Using
        Return String.Join(vbLf, lines)
    End Function

    ''' <summary>Shows the dialog modally; act runs on its thread once it is on the screen.</summary>
    Public Shared Function Show(ByVal form As Form, ByVal act As Action) As DialogResult
        AddHandler form.Shown, Sub() form.BeginInvoke(act)
        Return form.ShowDialog()
    End Function

    ''' <summary>
    ''' Answers the next form captioned title (a message box or a prompt) from a timer, and
    ''' returns the message text of what it answered, read from Mono's message box.
    ''' </summary>
    Public Shared Function Answer(ByVal title As String, ByVal reply As Action(Of Form)) As Func(Of String)
        Dim message As String = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each open As Form In Application.OpenForms
                    If open.Text = title AndAlso open.Visible Then
                        timer.Stop()
                        Dim text As Reflection.FieldInfo = open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                        If text IsNot Nothing Then message = CStr(text.GetValue(open))
                        reply(open)
                        Exit For
                    End If
                Next
            End Sub
        timer.Start()
        Return Function() message
    End Function

    ''' <summary>Closes a message box with OK.</summary>
    Public Shared Sub PressOK(ByVal box As Form)
        box.DialogResult = DialogResult.OK
    End Sub
End Class
