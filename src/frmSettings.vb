''' <summary>
''' Edits the mailbox setting and the per-ship-code e-mail address table held in an Access database
''' whose folder is read from the INI file at load. Load reads the path, then setSettingData fills
''' txtMBoxName from EMAIL_INF1 and the sprData grid from EMAIL_INF2. btnSave hands both back to
''' saveSettingData, which rewrites them in one transaction. DBPath is shared by both data methods
''' and must be set by Load before either runs. EditModeOn and EditModeOff attach and detach a
''' KeyPress handler on the grid's editing control, and prv_KeyEventMapping records whether it is
''' attached so it is not added twice.
''' </summary>
Public Class frmSettings

    '------------------------------------------------------------------------------
    'Definition of structure, variable
    '------------------------------------------------------------------------------
    Dim DBPath As String = ""
    ''' <summary>
    ''' True while sprData_KeyPress is attached to the current editing control.
    ''' </summary>
    Private prv_KeyEventMapping As Boolean = False

    '------------------------------------------------------------------------------
    '   Form Load Process
    '------------------------------------------------------------------------------
    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sbDBPath As New System.Text.StringBuilder(256)

        '   Get DB Path from IniFile
        Me.Text = glbAPPTITLE & " [Setting of E-mail]"
        ' With an empty default, a missing file and a missing key both give "", which the check
        ' below reports as a missing INI file.
        GetPrivateProfileString("DB", "PATH", "", sbDBPath, Convert.ToUInt32(sbDBPath.Capacity), glbINIFilePath)
        DBPath = sbDBPath.ToString()
        If DBPath = "" Then
            '   Not found ini-file
            MessageBox.Show("File(" & glbINIFilePath & ") is not found.", glbAPPTITLE, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' Abort tells the caller the form closed without loading, and Exit Sub keeps
            ' setSettingData from running with an empty path.
            DialogResult = System.Windows.Forms.DialogResult.Abort
            Me.Close()
            Exit Sub
        End If
        ' Paints the form before the database load, which blocks the UI thread.
        Me.Refresh()
        System.Windows.Forms.Application.DoEvents()

        '   Set Initial Data
        Call setSettingData()

        '   Change Font because of Display Japanese Font
        If glbLCL = "Japan" Then txtMBoxName.Font = New System.Drawing.Font("MS UI Gothic", txtMBoxName.Font.Size, txtMBoxName.Font.Style, GraphicsUnit.Point, CType(128, Byte))

        '   設定
        sprData.Sheets(0).Columns(0).CanFocus = False
        ' Column 0 holds the ship code and cannot take focus, so the cursor starts in column 1,
        ' the first address.
        sprData.Sheets(0).ActiveColumnIndex = 1  'メール送信先１

        '---------------------------------------------------------------------------
        '  Key Mapping 指定による処理
        '---------------------------------------------------------------------------
        Dim inputMap As FarPoint.Win.Spread.InputMap
        inputMap = sprData.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
        ' Removes the grid's built-in Enter action so that sprData_KeyPress decides where the
        ' cursor moves.
        inputMap.Put(New FarPoint.Win.Spread.Keystroke(Keys.Enter, Keys.None), FarPoint.Win.Spread.SpreadActions.None)

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        '   Save Setting
        Call saveSettingData()
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Returns OK like btnSave, so the DialogResult alone does not tell the caller whether
        ' anything was saved.
        DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnMboxBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMboxBrowse.Click
        Dim SFolder As String

        Try
            SFolder = fncOutlookFolderBrowser()
            ' An empty result leaves the current mailbox text unchanged.
            If SFolder <> "" Then
                txtMBoxName.Text = SFolder
            End If

        Catch ex As Exception
            ' Failures are only logged, and the user sees no message.
            Call WriteTraceLog(Me.Text & " : " & ex.StackTrace, ex)
        End Try
    End Sub

    '------------------------------------------------------------------------------
    ' Event        sprData.EditModeOn
    ' Function     発生イベント設定
    '------------------------------------------------------------------------------
    Private Sub sprData_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprData.EditModeOn
        ' Nothing is attached unless the grid is in permanent edit mode.
        If sprData.EditModePermanent = False Then Exit Sub

        If prv_KeyEventMapping = False Then
            ' The editing control receives the keystrokes while a cell is edited, so the handler
            ' is hooked there, and the flag keeps a repeated EditModeOn from attaching it twice.
            AddHandler sprData.EditingControl.KeyPress, AddressOf sprData_KeyPress
            prv_KeyEventMapping = True
        End If
    End Sub

    '------------------------------------------------------------------------------
    '   sprData.EditModeOff
    '------------------------------------------------------------------------------
    Private Sub sprData_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprData.EditModeOff
        If sprData.EditModePermanent = False Then Exit Sub

        If prv_KeyEventMapping = True Then
            ' The same AddressOf target as in EditModeOn is given so that handler is the one
            ' removed.
            RemoveHandler sprData.EditingControl.KeyPress, AddressOf sprData_KeyPress
            prv_KeyEventMapping = False
        End If
    End Sub

    '------------------------------------------------------------------------------
    '   sprData_KeyPress
    '------------------------------------------------------------------------------
    Private Sub sprData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles sprData.KeyPress
        If sprData.EditModePermanent = False Then Exit Sub

        ' Asc of the typed character is compared with Keys.Return, value 13, the carriage return
        ' Enter produces.
        Select Case Asc(e.KeyChar)
            Case Keys.Return
                ' Marked handled so the control does not also act on Enter.
                e.Handled = True
                Select Case sprData.Sheets(0).ActiveColumnIndex
                    Case 1, 2, 3  'メール送信先１〜３
                        sprData.Sheets(0).ActiveColumnIndex += 1
                    Case 4  'メール送信先3
                        ' Wraps at the end: with 3 rows, Enter in column 4 of row 2 (RowCount-1)
                        ' goes to (0,1), while in row 0 it goes to (1,1).
                        If sprData.Sheets(0).ActiveRowIndex = sprData.Sheets(0).RowCount - 1 Then
                            sprData.Sheets(0).SetActiveCell(0, 1)  '行の最後なら先頭へ
                        Else
                            sprData.Sheets(0).SetActiveCell((sprData.Sheets(0).ActiveRowIndex + 1), 1)  '次の行の先頭にカーソル
                        End If
                End Select
        End Select
    End Sub

    '------------------------------------------------------------------------------
    '   Set Initial Data
    '------------------------------------------------------------------------------
    Private Sub setSettingData()
        Dim iRowCnt As Integer
        Dim cnDBConnect As New OleDb.OleDbConnection
        Dim cmDBCommand As New OleDb.OleDbCommand
        Dim rdData As OleDb.OleDbDataReader

        '   Connection DataBase 
        cnDBConnect.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                "Data Source=" & DBPath & glbEmailinfDB & ";" & _
                "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        cnDBConnect.Open()
        cmDBCommand.Connection = cnDBConnect

        '   Display Mail Box Setting
        cmDBCommand.CommandText = "SELECT * FROM EMAIL_INF1 WHERE [ID]=?;"
        ' OleDb placeholders are positional, so the name is only a label, and cmdUserN fills the
        ' single ?.
        cmDBCommand.Parameters.AddWithValue("@ID", cmdUserN)
        rdData = cmDBCommand.ExecuteReader()
        txtMBoxName.Text = ""
        ' Only the first matching row is read, and with none the box stays empty.
        If rdData.HasRows Then
            rdData.Read()
            ' A database null is shown as empty text.
            txtMBoxName.Text = IIf(IsDBNull(rdData!PRF), "", rdData!PRF)
        End If
        rdData.Close()
        ' Cleared so the next command, which has no placeholders, runs without the leftover ID
        ' parameter.
        cmDBCommand.Parameters.Clear()

        ' Layout is suspended while rows are added one at a time and resumed after the reader
        ' closes.
        sprData.SuspendLayout()
        '   Display Mail Address Setting
        cmDBCommand.CommandText = "SELECT * FROM EMAIL_INF2 ORDER BY SHIP_CODE;"
        rdData = cmDBCommand.ExecuteReader()
        sprData.Sheets(0).RowCount = 0
        If rdData.HasRows Then
            iRowCnt = 0
            While rdData.Read()
                ' RowCount grows by one per record, so an empty table leaves the grid with zero
                ' rows.
                sprData.Sheets(0).RowCount = iRowCnt + 1
                ' Column order is 0 ship code, 1 To, and 2 to 4 for CC1 to CC3. saveSettingData
                ' reads the same indices back.
                sprData.Sheets(0).SetValue(iRowCnt, 0, DECODE_Str(rdData!SHIP_CODE))
                sprData.Sheets(0).SetValue(iRowCnt, 1, DECODE_Str(rdData!To))
                sprData.Sheets(0).SetValue(iRowCnt, 2, DECODE_Str(rdData!CC1))
                sprData.Sheets(0).SetValue(iRowCnt, 3, DECODE_Str(rdData!CC2))
                sprData.Sheets(0).SetValue(iRowCnt, 4, DECODE_Str(rdData!CC3))
                iRowCnt += 1
            End While
        End If
        rdData.Close()
        sprData.ResumeLayout(True)

        '   Close DataBase
        cnDBConnect.Close()
        rdData.Dispose()
        cmDBCommand.Dispose()
        cnDBConnect.Dispose()
    End Sub

    '------------------------------------------------------------------------------
    '   Save Data
    '------------------------------------------------------------------------------
    Private Sub saveSettingData()
        Dim iRowCnt As Integer
        Dim cnDBConnect As New OleDb.OleDbConnection
        Dim cmDBCommand As New OleDb.OleDbCommand

        '   Connection DataBase 
        cnDBConnect.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;" & _
                "Data Source=" & DBPath & glbEmailinfDB & ";" & _
                "Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        cnDBConnect.Open()
        Try
            cmDBCommand.Connection = cnDBConnect
            ' The save is one transaction. If a statement throws, Close in Finally rolls it back,
            ' so the EMAIL_INF2 rows deleted below are not lost.
            cmDBCommand.Transaction = cnDBConnect.BeginTransaction()

            '   UPDATE DATA
            cmDBCommand.CommandText = "UPDATE EMAIL_INF1 SET PRF=?" & _
                    " WHERE [ID]=?;"
            ' These must be added in the order of the ? marks, PRF then ID.
            cmDBCommand.Parameters.AddWithValue("@PRF", txtMBoxName.Text)
            cmDBCommand.Parameters.AddWithValue("@ID", cmdUserN)
            cmDBCommand.ExecuteNonQuery()
            cmDBCommand.Parameters.Clear()

            ' EMAIL_INF2 is replaced wholesale. Every row is deleted, then each grid row is
            ' reinserted, so rows removed in the grid vanish from the table and an empty grid
            ' leaves it empty.
            cmDBCommand.CommandText = "DELETE * FROM EMAIL_INF2"
            cmDBCommand.ExecuteNonQuery()
            For iRowCnt = 0 To sprData.Sheets(0).RowCount - 1
                '   Insert Row
                cmDBCommand.CommandText = "INSERT INTO EMAIL_INF2 (SHIP_CODE, [To], CC1, CC2, CC3)"
                cmDBCommand.CommandText &= "VALUES (?, ?, ?, ?, ?)"
                ' Cleared on each pass so every INSERT receives exactly its five values.
                cmDBCommand.Parameters.Clear()
                ' Convert.ToString turns an empty cell (Nothing) into an empty string, so blank
                ' addresses are stored as "" rather than null.
                cmDBCommand.Parameters.AddWithValue("@SHIP_CODE", Convert.ToString(sprData.Sheets(0).GetValue(iRowCnt, 0)))
                cmDBCommand.Parameters.AddWithValue("@To", Convert.ToString(sprData.Sheets(0).GetValue(iRowCnt, 1)))
                cmDBCommand.Parameters.AddWithValue("@CC1", Convert.ToString(sprData.Sheets(0).GetValue(iRowCnt, 2)))
                cmDBCommand.Parameters.AddWithValue("@CC2", Convert.ToString(sprData.Sheets(0).GetValue(iRowCnt, 3)))
                cmDBCommand.Parameters.AddWithValue("@CC3", Convert.ToString(sprData.Sheets(0).GetValue(iRowCnt, 4)))
                cmDBCommand.ExecuteNonQuery()
            Next
            ' None of the update, delete or inserts is kept until this commit.
            cmDBCommand.Transaction.Commit()
        Finally
            '   Close DataBase
            cnDBConnect.Close()
            cmDBCommand.Dispose()
            cnDBConnect.Dispose()
        End Try
    End Sub
End Class
