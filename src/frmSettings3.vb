' Shows and saves e-mail settings kept in a password-protected Jet database whose folder is read
' from the INI file at form load. setSettingData fills the outgoing-server text boxes, the address
' sheet and the POP3 boxes from three tables, and saveSettingData writes all three back in one
' transaction when Save is clicked. The EditModeOn and EditModeOff handlers attach and detach
' sprData_KeyPress on the spread's editing control, sharing the prv_KeyEventMapping flag, so Enter
' moves through the address columns while a cell is being edited.
Option Strict Off
Option Explicit On

Imports System.Data
Imports System.Data.OleDb
Imports System.IO
Imports System.Text
Imports FarPoint.Win.Spread


Public Class frmSettings3

	'****************************************************************************
	'frmSettings3          メールアドレス設定                                    *
	'****************************************************************************

	'Editモードでキー操作を処理できるようにするため
	Dim DBPath As String = ""
	''' <summary>
	''' Tracks whether sprData_KeyPress is attached to the editing control, so it is attached at
	''' most once.
	''' </summary>
	Dim prv_KeyEventMapping As Boolean = False

	Private Sub frmSettings3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim mp As InputMap
        Dim buf As New Text.StringBuilder(256)

        Me.Text = glbAPPTITLE & " [Setting of E-mail]"

        ' An empty INI value is treated as a missing file, and the dialog ends with Abort before
        ' any database access. DBPath is joined directly to glbEmailinfDB, so any path separator
        ' must already be in one of them.
        GetPrivateProfileString("DB", "PATH", "", buf, Convert.ToUInt32(buf.Capacity), glbINIFilePath)
        DBPath = buf.ToString
        If DBPath = "" Then
            MessageBox.Show("File(" & glbINIFilePath & ") is not found.", glbAPPTITLE,
                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
            Exit Sub
        End If


        ' Paints the form before the database is read in setSettingData.
        Me.Refresh()
		Application.DoEvents()

		'設定データをシートに書き込む
		Call setSettingData()

		'コラム0のフォーカス不許可を設定
		sprData.Sheets(0).Columns(0).CanFocus = False
		' Column 0 holds the SHIP_CODE, so the cursor starts and stays in the address columns 1 to
		' 4.
		sprData.Sheets(0).ActiveColumnIndex = 1

		'Returnキー動作 = なし
		mp = sprData.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenAncestorOfFocused)
		' Removes the spread's own Enter action so that only sprData_KeyPress decides where Enter
		' goes.
		mp.Put(New FarPoint.Win.Spread.Keystroke(Keys.Enter, Keys.None), FarPoint.Win.Spread.SpreadActions.None)

	End Sub

	Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
		'List内容をデータベースファイルに保存する
		Call saveSettingData()

		Me.DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()

	End Sub

	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click

		' Close also returns OK, so the caller cannot tell Save from Close by the dialog result.
		Me.DialogResult = Windows.Forms.DialogResult.OK
		Me.Close()

	End Sub

	Private Sub sprData_EditModeOn(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprData.EditModeOn

		'Editモード時にキー操作を処理できるように、配線する
		If sprData.EditModePermanent = False Then Exit Sub
		' Without this flag a second EditModeOn would attach the handler twice, and one Enter
		' would then move two columns, from 1 to 3.
		If prv_KeyEventMapping = True Then Exit Sub
		AddHandler sprData.EditingControl.KeyPress, AddressOf sprData_KeyPress
		prv_KeyEventMapping = True

	End Sub


	Private Sub sprData_EditModeOff(ByVal sender As Object, ByVal e As System.EventArgs) Handles sprData.EditModeOff

		'Editモード時にキー操作を処理できるように、配線を解除する
		If sprData.EditModePermanent = False Then Exit Sub
		If prv_KeyEventMapping = False Then Exit Sub
		RemoveHandler sprData.EditingControl.KeyPress, AddressOf sprData_KeyPress
		prv_KeyEventMapping = False

	End Sub

	Private Sub sprData_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles sprData.KeyPress

		'Okボタンを操作した時はこの処理を行う必要なし
		If sprData.EditModePermanent = False Then Exit Sub
		'「Return」キーのみを処理する
		Select Case Asc(e.KeyChar)
			'「Return」キー以外では処理を行う必要なし
			Case System.Windows.Forms.Keys.Return
				e.Handled = True
				' The cursor goes from column 4 to column 1 of the next row. On the last row it
				' wraps to row 0: with RowCount 3 and ActiveRowIndex 2, it goes to cell (0, 1).
				Select Case sprData.Sheets(0).ActiveColumnIndex
					'列を左より順に【１，２，３，４】へ移動する
					'このようにロジックによって列を移動することによってスクロール位置の自動移動を回避して
					'いる。
					'また、列【４】からの移動は最終行(i)からであれば【０】行目の列【１】へ移動する。
					'【０】行目から(i+1)行目の列【１】への移動となる
					Case 1, 2, 3
						sprData.Sheets(0).ActiveColumnIndex += 1
					Case 4
						If sprData.Sheets(0).ActiveRowIndex = (sprData.Sheets(0).RowCount - 1) Then
							sprData.Sheets(0).SetActiveCell(0, 1)
						Else
							sprData.Sheets(0).SetActiveCell(sprData.Sheets(0).ActiveRowIndex + 1, 1)
						End If
				End Select
		End Select

	End Sub

	Private Sub setSettingData()
		'データベースに格納されている設定行情報を
		'個別環境設定窓に表示する

		Dim dbp As New OleDbConnection		'DB Connectionオブジェクト
		Dim cmd As New OleDbCommand			'commandオブジェクト
		Dim dbr As OleDbDataReader			'DataReaderオブジェクト
		Dim i As Integer

		'データベース接続
		dbp.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBPath & glbEmailinfDB & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"

		dbp.Open()

		cmd.Connection = dbp

		'EMAIL_INF1テーブルを読み出しServer設定データ->Email_INF1
		cmd.CommandText = "SELECT * FROM EMAIL_INF1 WHERE [ID]=?;"
		' OleDb matches ? markers by position, not by parameter name, so only the order of the
		' added parameters matters.
		cmd.Parameters.AddWithValue("@ID", cmdUserN)
		dbr = cmd.ExecuteReader

		txtMsvrAddrS.Text = ""
		' Only the first row for this ID is used. If there is none, the address box is cleared but
		' the other boxes keep their current values, and the port keeps its value.
		If dbr.Read Then
			txtMsvrAddrS.Text = IIf(IsDBNull(dbr.Item("MAILSRV")), "", dbr.Item("MAILSRV"))
			numtxtMsvrPortS.Value = IIf(IsDBNull(dbr.Item("PORT")), 587, dbr.Item("PORT"))
			txtSVRUserID.Text = IIf(IsDBNull(dbr.Item("ACCOUNT")), "", dbr.Item("ACCOUNT"))
			txtSVRUsrPSW.Text = IIf(IsDBNull(dbr.Item("PWD")), "", dbr.Item("PWD"))
			txtFromADDR.Text = IIf(IsDBNull(dbr.Item("FROMADDR")), "", dbr.Item("FROMADDR"))
		End If
		dbr.Close()
		cmd.Parameters.Clear()

		'Email Addr Setテーブルを読み出し->Email_INF2
		'shipcodeの頭文字順に読み出し
		Me.sprData.SuspendLayout()
		cmd.CommandText = "SELECT * FROM EMAIL_INF2 ORDER BY SHIP_CODE;"
		dbr = cmd.ExecuteReader

		' The sheet grows one row per record, so an empty table leaves zero rows. Column order 0
		' to 4 must match the INSERT in saveSettingData.
		sprData.Sheets(0).RowCount = 0
		If dbr.HasRows Then
			i = 0
			Do While dbr.Read
				sprData.Sheets(0).RowCount = i + 1
				sprData.Sheets(0).SetValue(i, 0, DECODE_Str(dbr.Item("SHIP_CODE")))
				sprData.Sheets(0).SetValue(i, 1, DECODE_Str(dbr.Item("To")))
				sprData.Sheets(0).SetValue(i, 2, DECODE_Str(dbr.Item("CC1")))
				sprData.Sheets(0).SetValue(i, 3, DECODE_Str(dbr.Item("CC2")))
				sprData.Sheets(0).SetValue(i, 4, DECODE_Str(dbr.Item("CC3")))
				i += 1
			Loop
		End If
		dbr.Close()
		Me.sprData.ResumeLayout(True)

		'EMAIL_INF3テーブルからサーバー(POP3)の設定データを抽出Email_INF3
		cmd.CommandText = "SELECT * FROM EMAIL_INF3;"
		dbr = cmd.ExecuteReader

		If dbr.HasRows Then
			' Only the first EMAIL_INF3 row is shown. If there are no rows, the POP3 boxes keep
			' their current values.
			dbr.Read()
			txtMsvrAddrP.Text = IIf(IsDBNull(dbr.Item("MAILSRV")), "", dbr.Item("MAILSRV"))
			numtxtMsvrPortP.Value = IIf(IsDBNull(dbr.Item("PORT")), 110, dbr.Item("PORT"))
		End If

		dbr.Close()
		dbp.Close()

		dbr.Dispose()
		cmd.Dispose()
		dbp.Dispose()

	End Sub

	Private Sub saveSettingData()
		'画面に表示されている設定をデータベースに書き込む

		Dim dbp As New OleDbConnection		'DB Connectionオブジェクト
		Dim cmd As New OleDbCommand			'commandオブジェクト
		Dim i As Integer

		'データベース接続
		dbp.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBPath & glbEmailinfDB & ";Jet OLEDB:Database Password=<DB_PASSWORD>;"

		dbp.Open()
		Try

			cmd.Connection = dbp
			' The save is one transaction. If a statement throws, dbp.Close in Finally rolls it
			' back, so the EMAIL_INF2 rows deleted below are not lost.
			cmd.Transaction = dbp.BeginTransaction()

			'EMAIL_INF1テーブルを更新サーバー関連設定をデータベースに書き込む
			cmd.CommandText = "UPDATE EMAIL_INF1 SET "
			cmd.CommandText &= "MAILSRV=?, "
			' The port values are joined into the SQL text as numbers, while the text fields go
			' through parameters.
			cmd.CommandText &= "PORT=" & numtxtMsvrPortS.Value & ", "
			cmd.CommandText &= "ACCOUNT=?, "
			cmd.CommandText &= "PWD=?, "
			cmd.CommandText &= "FROMADDR=? "
			cmd.CommandText &= "WHERE [ID]=?;"
			' These parameters are added in the same order as the ? markers: MAILSRV, ACCOUNT,
			' PWD, FROMADDR, then ID.
			cmd.Parameters.AddWithValue("@MAILSRV", txtMsvrAddrS.Text)
			cmd.Parameters.AddWithValue("@ACCOUNT", txtSVRUserID.Text)
			cmd.Parameters.AddWithValue("@PWD", txtSVRUsrPSW.Text)
			cmd.Parameters.AddWithValue("@FROMADDR", txtFromADDR.Text)
			cmd.Parameters.AddWithValue("@ID", cmdUserN)
			cmd.ExecuteNonQuery()
			cmd.Parameters.Clear()


			'EMAIL_INF2テーブル更新 - list内容を書き込む
			'list内容をデータベースにいったん全件削除して、
			cmd.CommandText = "DELETE * FROM EMAIL_INF2"
			' Every row is deleted first and then re-inserted one at a time. If an insert throws
			' partway through, the rollback puts the rows deleted here back.
			cmd.ExecuteNonQuery()

			'１件ずつ書き込む
			For i = 0 To sprData.Sheets(0).RowCount - 1
				' The sheet is written back row by row, including column 0, so the table ends up
				' matching the sheet's current row order and content.
				cmd.CommandText = "INSERT INTO EMAIL_INF2 (SHIP_CODE, [To], CC1, CC2, CC3)"
				cmd.CommandText &= "VALUES (?,"
				cmd.CommandText &= " ?,"
				cmd.CommandText &= " ?,"
				cmd.CommandText &= " ?,"
				cmd.CommandText &= " ?)"
				cmd.Parameters.Clear()
				' Appending "" turns a Nothing from an empty cell into an empty string, so no
				' parameter is null.
				cmd.Parameters.AddWithValue("@SHIP_CODE", CStr(sprData.Sheets(0).GetValue(i, 0)) & "")
				cmd.Parameters.AddWithValue("@To", CStr(sprData.Sheets(0).GetValue(i, 1)) & "")
				cmd.Parameters.AddWithValue("@CC1", CStr(sprData.Sheets(0).GetValue(i, 2)) & "")
				cmd.Parameters.AddWithValue("@CC2", CStr(sprData.Sheets(0).GetValue(i, 3)) & "")
				cmd.Parameters.AddWithValue("@CC3", CStr(sprData.Sheets(0).GetValue(i, 4)) & "")
				cmd.ExecuteNonQuery()
			Next
			cmd.Parameters.Clear()

			'EMAIL_INF3テーブル更新
			'サーバー関連設定(POP3)をデータベースに書き込む
			cmd.CommandText = "UPDATE EMAIL_INF3 SET "
			cmd.CommandText &= "MAILSRV=?, "
			' This UPDATE has no WHERE clause, so it sets every row of EMAIL_INF3 to the same
			' server and port.
			cmd.CommandText &= "PORT=" & numtxtMsvrPortP.Value & ";"
			cmd.Parameters.AddWithValue("@MAILSRV", txtMsvrAddrP.Text)
			cmd.ExecuteNonQuery()
			cmd.Parameters.Clear()
			' The changes become permanent only here. If any step before this throws, nothing is
			' committed.
			cmd.Transaction.Commit()
		Finally
			dbp.Close()

			cmd.Dispose()
			dbp.Dispose()
		End Try

	End Sub

End Class
