' Dialog that loads e-mail import settings from the first row of table EMAIL_INF3 in a
' password-protected Jet database into its controls, and writes them back on Save. The load
' handler reads the database folder from the INI file into DBPath. Both setSettingData and
' saveSettingData append glbEmailinfDB to DBPath to build the connection string, so DBPath must be
' set before either of them runs.
Imports System.Data.OleDb
Imports System.Text

Public Class frmSettings2
    ''' <summary>
    ''' Folder prefix for the database file. It stays empty if the INI has no DB/PATH entry, and the
    ''' load handler then aborts the form.
    ''' </summary>
    Private DBPath As String = ""
    Private prv_KeyEventMapping As Boolean = False

    Private Sub frmSettings2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strINIVAL As New System.Text.StringBuilder(256)

        Me.Text = glbAPPTITLE & " [Setting of E-mail]"

        ' Reads at most 256 characters into the buffer. The empty default means a missing key or
        ' file leaves DBPath empty.
        GetPrivateProfileString("DB", "PATH", "", strINIVAL, Convert.ToUInt32(strINIVAL.Capacity), glbINIFilePath)
        DBPath = strINIVAL.ToString

        If DBPath = "" Then
            MessageBox.Show("File(" & glbINIFilePath & ") is not found.", glbAPPTITLE, _
        MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Me.DialogResult = Windows.Forms.DialogResult.Abort
            Me.Close()
            Exit Sub
        End If

        ' Paints the form before the blocking database read in setSettingData.
        Me.Refresh()
        Application.DoEvents()

        setSettingData()

    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        saveSettingData()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Close also reports OK, so the caller cannot tell it from Save by DialogResult alone.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    Private Sub setSettingData()
        ' オブジェクトの生成
        Dim objCon As New OleDbConnection        ' Connection オブジェクト
        Dim objCmd As New OleDbCommand           ' Command オブジェクト
        Dim objRdr As OleDbDataReader

        'データベース接続
        objCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBPath & glbEmailinfDB & _
        ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        objCon.Open()

        '接続オブジェクト設定
        objCmd.Connection = objCon

        ' SQLの設定

        objCmd.CommandText = "SELECT * FROM EMAIL_INF3;"

        '   DataReaderオブジェクト取得　※ExecuteReader は、1つのデータセットの結果を返す
        objRdr = objCmd.ExecuteReader()

        ' Only the first row returned is used. With no rows, the controls keep their designer
        ' values.
        If objRdr.Read() Then
            If CBool(objRdr("IMP_AUTO")) Then
                rbtnExpAuto.Checked = True
                rbtnEXPMan.Checked = False
            Else
                rbtnExpAuto.Checked = False
                rbtnEXPMan.Checked = True
            End If

            ' IIf evaluates both branches, but the DBNull value is only read and never converted,
            ' so a null INTERV yields 1 and a null PORT yields 110.
            numtxtINTV.Value = IIf(IsDBNull(objRdr("INTERV")), 1, objRdr("INTERV"))

            txtMsvrAddr.Text = IIf(IsDBNull(objRdr("MAILSRV")), "", objRdr("MAILSRV"))
            numtxtMsvrPort.Value = IIf(IsDBNull(objRdr("PORT")), 110, objRdr("PORT"))
            txtSVRUserID.Text = IIf(IsDBNull(objRdr("USERID")), "", objRdr("USERID"))
            txtSVRUsrPSW.Text = IIf(IsDBNull(objRdr("PASSWD")), "", objRdr("PASSWD"))

        End If

        objRdr.Close()
        objCon.Close()

        objRdr.Dispose()
        objCmd.Dispose()
        objCon.Dispose()

    End Sub

    Private Sub saveSettingData()

        ' オブジェクトの生成
        Dim objCon As New OleDbConnection        ' Connection オブジェクト
        Dim objCmd As New OleDbCommand           ' Command オブジェクト

        '   データベース接続
        objCon.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBPath & glbEmailinfDB & _
        ";Jet OLEDB:Database Password=<DB_PASSWORD>;"
        objCon.Open()
        Try

            '接続オブジェクト設定
            objCmd.Connection = objCon

            ' SQLの設定
            objCmd.CommandText = "UPDATE EMAIL_INF3 SET "

            ' The radio state becomes a Jet Boolean literal. Interval and port are numeric control
            ' values concatenated directly, while the text fields go through parameters.
            objCmd.CommandText &= "IMP_AUTO=" & _
                                        IIf(rbtnExpAuto.Checked = True, "TRUE", "FALSE") & ","

            objCmd.CommandText &= "INTERV=" & numtxtINTV.Value & ","
            ' OleDb binds ? placeholders by position, not by name, so the AddWithValue calls must
            ' stay in the same order as the ? marks in the text.
            objCmd.CommandText &= "MAILSRV=?,"
            objCmd.Parameters.AddWithValue("@MAILSRV", txtMsvrAddr.Text)
            objCmd.CommandText &= "USERID=?,"
            objCmd.Parameters.AddWithValue("@USERID", txtSVRUserID.Text)
            objCmd.CommandText &= "PASSWD=?,"
            objCmd.Parameters.AddWithValue("@PASSWD", txtSVRUsrPSW.Text)
            objCmd.CommandText &= "PORT=" & numtxtMsvrPort.Value & ";"

            ' With no WHERE clause, the statement writes every row of EMAIL_INF3.
            objCmd.ExecuteNonQuery()
        Finally
            objCon.Close()

            objCmd.Dispose()
            objCon.Dispose()
        End Try

    End Sub
End Class
