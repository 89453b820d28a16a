Imports FarPoint.Win.Spread

Public Class FormTests

    ''' <summary>
    ''' Renders the whole sheet as text: rows are joined by vbLf, columns by "|", and
    ''' Convert.ToString turns an empty cell into "". Two rows of five columns, the second with only
    ''' a TO address, give "S001|to1@ship|cc1@ship|cc2@ship|cc3@ship" &amp; vbLf &amp;
    ''' "S002|to2@ship|||".
    ''' </summary>
    Private Shared Function Cells(ByVal sheet As SheetView) As String
        Dim lines As New List(Of String)
        For r As Integer = 0 To sheet.RowCount - 1
            Dim row(sheet.ColumnCount - 1) As String
            For c As Integer = 0 To sheet.ColumnCount - 1
                row(c) = Convert.ToString(sheet.GetValue(r, c))
            Next
            lines.Add(String.Join("|", row))
        Next
        Return String.Join(vbLf, lines)
    End Function

    ''' <summary>
    ''' Gives "row,column" of the current cell. ActiveRowIndex and ActiveColumnIndex clamp -1 to 0,
    ''' so a grid with no current cell reads "0,0".
    ''' </summary>
    Private Shared Function Active(ByVal sheet As SheetView) As String
        Return sheet.ActiveRowIndex & "," & sheet.ActiveColumnIndex
    End Function

    ''' <summary>Types into the cell being edited, a key at a time, then presses Enter there: the
    ''' Enter key reaches the spread's editing control as its KeyPress.</summary>
    Private Shared Sub TypeEnter(ByVal form As Form, Optional ByVal text As String = Nothing)
        ' Takes the one FpSpread that sits directly on the form. EditingControl is Nothing unless
        ' a cell is being edited, so the form must already have the current cell in edit mode.
        Dim editor As Control = form.Controls.OfType(Of FpSpread)().Single().EditingControl
        ' With no text, only Enter is pressed and the cell keeps its value; the Enter-walk test
        ' uses this to step from cell to cell.
        If text IsNot Nothing Then
            ' Emptied first so the typed keys replace the cell's value instead of adding to it.
            editor.Text = ""
            ' WndProc is protected and so is reached by reflection. Invoking it on the editor
            ' still dispatches to the text box's own override.
            Dim wndProc As Reflection.MethodInfo = GetType(Control).GetMethod("WndProc", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            For Each key As Char In text
                ' WM_CHAR, as a typed key comes to the text box, which stops it at its MaxLength.
                wndProc.Invoke(editor, {Message.Create(editor.Handle, &H102, New IntPtr(AscW(key)), IntPtr.Zero)})
            Next
        End If
        GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(editor, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    Private Shared Function NewDialog(ByVal dialog As Integer) As Form
        ' Dialog 1 gives frmSettings, 2 gives frmSettings2, and any other number gives
        ' frmSettings3. The CType gives both branches of the inner If the common type Form.
        Return If(dialog = 1, New frmSettings(), If(dialog = 2, CType(New frmSettings2(), Form), New frmSettings3()))
    End Function

    ''' <summary>
    ''' Walks the tree depth first, each control before its children, so text boxes and buttons
    ''' inside containers are found too.
    ''' </summary>
    Private Shared Iterator Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        For Each child As Control In parent.Controls
            Yield child
            For Each grandchild As Control In Descendants(child)
                Yield grandchild
            Next
        Next
    End Function

    ''' <summary>
    ''' Ordered by SHIP_CODE so that a save which deletes and re-inserts the ships still compares
    ''' equal when nothing changed.
    ''' </summary>
    Private Shared Function ShipRows(ByVal db As TestDb) As String
        Return db.Rows("SELECT * FROM EMAIL_INF2 ORDER BY SHIP_CODE")
    End Function

    ''' <summary>
    ''' The three tables are concatenated into one string, so a single Assert.Equal before and after
    ''' shows that none of them changed.
    ''' </summary>
    Private Shared Function AllRows(ByVal db As TestDb) As String
        Return db.Rows("SELECT * FROM EMAIL_INF1") & ShipRows(db) & db.Rows("SELECT * FROM EMAIL_INF3")
    End Function

    <Fact>
    Public Sub SettingsLoadsTheMailBoxAndTheShipsWithTheCursorOffShipCode()
        Dim db As TestDb = TestDb.WithUserAndShips()
        Dim form As New frmSettings()
        Dim mailBox As String = Nothing, grid As String = Nothing, start As String = Nothing, afterShipCode As String = Nothing

        TestDb.Show(form, Sub()
                              mailBox = form.txtMBoxName.Text
                              grid = Cells(form.sprData_Sheet1)
                              start = Active(form.sprData_Sheet1)
                              ' Asking for column 0 of row 1 lands on column 1, as afterShipCode
                              ' shows, because SetCurrentCellAddressCore skips a column that
                              ' cannot take focus.
                              form.sprData_Sheet1.SetActiveCell(1, 0)
                              afterShipCode = Active(form.sprData_Sheet1)
                              form.btnClose.PerformClick()
                          End Sub)

        Assert.Equal("\\Mailbox\Inbox", mailBox)
        ' S002 has only a TO address, so its three CC cells are empty.
        Assert.Equal("S001|to1@ship|cc1@ship|cc2@ship|cc3@ship" & vbLf & "S002|to2@ship|||", grid)
        Assert.Equal("0,1", start)
        Assert.Equal("1,1", afterShipCode)
    End Sub

    <Fact>
    Public Sub SettingsSaveWritesTheMailBoxAndRewritesTheShips()
        Dim db As TestDb = TestDb.WithUserAndShips()
        Dim form As New frmSettings()
        Dim afterEnter As String = Nothing

        Dim result As DialogResult = TestDb.Show(form, Sub()
                                                           form.txtMBoxName.Text = "\\Mailbox\Sent"
                                                           ' The typed address has 43 characters, but only the
                                                           ' first 40 reach the cell,
                                                           ' "captain.of.the.first.ship.in.the.fleet@s",
                                                           ' because the editor stops at the column's
                                                           ' MaxLength.
                                                           TypeEnter(form, "captain.of.the.first.ship.in.the.fleet@ship")
                                                           afterEnter = Active(form.sprData_Sheet1)
                                                           form.btnSave.PerformClick()
                                                       End Sub)

        Assert.Equal(DialogResult.OK, result)
        ' Enter moved the current cell one column to the right, from "0,1" to "0,2".
        Assert.Equal("0,2", afterEnter)
        Assert.Equal("\\Mailbox\Sent", db.Rows("SELECT PRF FROM EMAIL_INF1 WHERE ID = 1"))
        Assert.Equal("S001|captain.of.the.first.ship.in.the.fleet@s|cc1@ship|cc2@ship|cc3@ship" & vbLf & "S002|to2@ship|||", ShipRows(db))
    End Sub

    <Fact>
    Public Sub SettingsBrowseFillsTheMailBoxWithThePickedFolderAndCancelLeavesIt()
        Dim db As TestDb = TestDb.WithUserAndShips()
        Dim form As New frmSettings()
        Dim picked As String = Nothing, cancelled As String = Nothing

        TestDb.Show(form, Sub()
                              ' The answer is registered before the click because Browse blocks in
                              ' the modal folder prompt until that prompt closes.
                              TestDb.Answer("Select Folder", Sub(prompt)
                                                                 prompt.Controls.OfType(Of TextBox)().Single().Text = "\\Mailbox\Inbox\Ships"
                                                                 prompt.DialogResult = DialogResult.OK
                                                             End Sub)
                              form.btnMboxBrowse.PerformClick()
                              picked = form.txtMBoxName.Text
                              ' On Cancel, InputBox returns "" and PickFolder returns Nothing; the
                              ' mailbox then keeps the earlier pick, as cancelled shows.
                              TestDb.Answer("Select Folder", Sub(prompt) prompt.DialogResult = DialogResult.Cancel)
                              form.btnMboxBrowse.PerformClick()
                              cancelled = form.txtMBoxName.Text
                              form.btnSave.PerformClick()
                          End Sub)

        Assert.Equal("\\Mailbox\Inbox\Ships", picked)
        Assert.Equal("\\Mailbox\Inbox\Ships", cancelled)
        Assert.Equal("\\Mailbox\Inbox\Ships", db.Rows("SELECT PRF FROM EMAIL_INF1 WHERE ID = 1"))
    End Sub

    <Fact>
    Public Sub SettingsInJapanGivesTheMailBoxAJapaneseFont()
        Dim db As TestDb = TestDb.WithUserAndShips()
        ' Set before the form is constructed so that its load sees "Japan".
        glbLCL = "Japan"
        Dim form As New frmSettings()
        Dim font As Drawing.Font = Nothing

        TestDb.Show(form, Sub()
                              font = form.txtMBoxName.Font
                              form.btnClose.PerformClick()
                          End Sub)

        Assert.Equal("MS UI Gothic", font.OriginalFontName)
        Assert.Equal(128, CInt(font.GdiCharSet))
    End Sub

    <Theory>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    Public Sub EachDialogAbortsWithNoDbPath(ByVal dialog As Integer)
        Dim db As New TestDb(withPath:=False)
        ' The file's timestamp is kept so that the test can show the aborted dialog never wrote to
        ' the database.
        Dim stamp As DateTime = File.GetLastWriteTimeUtc(db.Folder & "EmailInf.mdb")
        Dim form As Form = NewDialog(dialog)
        Dim message As Func(Of String) = TestDb.Answer(glbAPPTITLE, AddressOf TestDb.PressOK)
        Dim thrown As Exception = Nothing
        ' An exception thrown in the dialog's event handlers during ShowDialog goes to
        ' Application.ThreadException, not to the test, so recording it is how Assert.Null can
        ' show that the abort raised none.
        Dim record As Threading.ThreadExceptionEventHandler = Sub(sender, e) thrown = e.Exception
        AddHandler Application.ThreadException, record

        ' ShowDialog is called directly because the form ends itself with Abort and needs no
        ' clicks from the test.
        Assert.Equal(DialogResult.Abort, form.ShowDialog())

        RemoveHandler Application.ThreadException, record
        Assert.Null(thrown)

        Assert.Equal("File(" & glbINIFilePath & ") is not found.", message())
        Assert.Equal(stamp, File.GetLastWriteTimeUtc(db.Folder & "EmailInf.mdb"))
        ' No database file by the bare name EmailInf.mdb appeared in the working directory either.
        Assert.False(File.Exists("EmailInf.mdb"))
    End Sub

    <Fact>
    Public Sub Settings2LoadsAndSavesTheReceiveServer()
        Dim db As TestDb = TestDb.WithUserAndShips()
        Dim form As New frmSettings2()
        Dim shown As String = Nothing

        TestDb.Show(form, Sub()
                              ' The loaded values are captured before the edits below overwrite
                              ' them.
                              shown = String.Join("|", form.txtMsvrAddr.Text, form.numtxtMsvrPort.Value, form.txtSVRUserID.Text, form.txtSVRUsrPSW.Text, form.numtxtINTV.Value, form.rbtnEXPMan.Checked)
                              form.txtMsvrAddr.Text = "pop2.example.com"
                              form.numtxtMsvrPort.Value = 110
                              form.txtSVRUserID.Text = "user2"
                              form.txtSVRUsrPSW.Text = "pass2"
                              form.numtxtINTV.Value = 30
                              form.rbtnExpAuto.Checked = True
                              form.btnSave.PerformClick()
                          End Sub)

        Assert.Equal("pop.example.com|995|popuser|poppass|15|True", shown)
        Assert.Equal("user2|pass2|pop2.example.com|110|True|30|mars@example.com", db.Rows("SELECT * FROM EMAIL_INF3"))
    End Sub

    <Fact>
    Public Sub Settings3LoadsAllThreeTables()
        Dim db As TestDb = TestDb.WithUserAndShips()
        Dim form As New frmSettings3()
        Dim shown As String = Nothing, grid As String = Nothing

        TestDb.Show(form, Sub()
                              shown = String.Join("|", form.txtMsvrAddrS.Text, form.numtxtMsvrPortS.Value, form.txtSVRUserID.Text, form.txtSVRUsrPSW.Text,
                                                  form.txtFromADDR.Text, form.txtMsvrAddrP.Text, form.numtxtMsvrPortP.Value)
                              grid = Cells(form.sprData_Sheet1)
                              form.btnClose.PerformClick()
                          End Sub)

        ' The send port loads as 25 from the stored row; 587 appears only when that port is empty.
        Assert.Equal("smtp.example.com|25|acct|secret|me@example.com|pop.example.com|995", shown)
        Assert.Equal("S001|to1@ship|cc1@ship|cc2@ship|cc3@ship" & vbLf & "S002|to2@ship|||", grid)
    End Sub

    <Fact>
    Public Sub Settings3EnterWalksTheAddressesAndSaveWritesAllThreeTables()
        Dim db As TestDb = TestDb.WithUserAndShips()
        Dim form As New frmSettings3()
        Dim path As New List(Of String)

        TestDb.Show(form, Sub()
                              path.Add(Active(form.sprData_Sheet1))
                              TypeEnter(form, "typed@ship")
                              path.Add(Active(form.sprData_Sheet1))
                              ' The first Enter came with the typed text, and seven more follow,
                              ' so path ends with nine entries.
                              For i As Integer = 2 To 8
                                  TypeEnter(form)
                                  path.Add(Active(form.sprData_Sheet1))
                              Next
                              form.txtMsvrAddrS.Text = "smtp2.example.com"
                              form.numtxtMsvrPortS.Value = 465
                              form.txtFromADDR.Text = "we@example.com"
                              form.txtMsvrAddrP.Text = "pop2.example.com"
                              form.numtxtMsvrPortP.Value = 110
                              form.btnSave.PerformClick()
                          End Sub)

        ' Enter walks columns 1 to 4 of row 0, then wraps to column 1 of row 1, never landing on
        ' column 0. After column 4 of the last row it returns to "0,1".
        Assert.Equal({"0,1", "0,2", "0,3", "0,4", "1,1", "1,2", "1,3", "1,4", "0,1"}, path)
        Assert.Equal("S001|typed@ship|cc1@ship|cc2@ship|cc3@ship" & vbLf & "S002|to2@ship|||", ShipRows(db))
        Assert.Equal("smtp2.example.com|465|acct|secret|we@example.com", db.Rows("SELECT MAILSRV, PORT, ACCOUNT, PWD, FROMADDR FROM EMAIL_INF1 WHERE ID = 1"))
        Assert.Equal("pop2.example.com|110", db.Rows("SELECT MAILSRV, PORT FROM EMAIL_INF3"))
    End Sub

    <Theory>
    <InlineData(1)>
    <InlineData(2)>
    <InlineData(3)>
    Public Sub CloseWithoutSaveWritesNothing(ByVal dialog As Integer)
        Dim db As TestDb = TestDb.WithUserAndShips()
        Dim before As String = AllRows(db)
        Dim form As Form = NewDialog(dialog)

        Dim result As DialogResult = TestDb.Show(form, Sub()
                                                           ' Every text box, nested ones included, is changed
                                                           ' so that Close is shown to discard all of them.
                                                           For Each box As TextBox In Descendants(form).OfType(Of TextBox)()
                                                               box.Text = "changed"
                                                           Next
                                                           ' Find searches all child controls because the
                                                           ' button may sit inside a container.
                                                           CType(form.Controls.Find("btnClose", True).Single(), Button).PerformClick()
                                                       End Sub)

        ' Close ends the dialog with OK, just as Save does, so only the stored rows tell the two
        ' apart.
        Assert.Equal(DialogResult.OK, result)
        Assert.Equal(before, AllRows(db))
    End Sub

    <Theory>
    <InlineData(1)>
    <InlineData(3)>
    Public Sub SaveThatFailsPartwayKeepsEveryStoredRow(ByVal dialog As Integer)
        Dim db As TestDb = TestDb.WithUserAndShips()
        ' The second ship's insert fails, as a locked file or an over-long value would make it.
        db.Exec("EmailInf.mdb", "CREATE TRIGGER fail BEFORE INSERT ON EMAIL_INF2 WHEN NEW.SHIP_CODE = 'S002' BEGIN SELECT RAISE(ABORT, 'insert failed'); END")
        Dim before As String = AllRows(db)
        Dim form As Form = NewDialog(dialog)
        Dim thrown As Exception = Nothing

        TestDb.Show(form, Sub()
                              TypeEnter(form, "new@ship")
                              ' Save's exception is caught here so that Close still runs and the
                              ' dialog ends.
                              Try
                                  CType(form.Controls.Find("btnSave", True).Single(), Button).PerformClick()
                              Catch ex As Exception
                                  thrown = ex
                              End Try
                              CType(form.Controls.Find("btnClose", True).Single(), Button).PerformClick()
                          End Sub)

        Assert.Contains("insert failed", thrown.Message)
        ' Every table is unchanged, including the ships deleted before the failed insert, so the
        ' whole save was undone together.
        Assert.Equal(before, AllRows(db))
    End Sub

End Class
