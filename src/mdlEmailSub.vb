' Holds shared helpers for the e-mail program. Module-level globals keep startup settings,
' command-line values and mail parameters, and other code reads the parameters after GetEmailInfo
' fills them. GetEmailInfo and getShipName each read a database folder from the INI file named by
' glbINIFilePath, open a Jet OLE DB connection to a file there, query it and close it. So
' glbINIFilePath, and for GetEmailInfo also glbEmailinfDB, cmdUserN or cmdSCode, must be set
' before either is called. The module also wraps the Outlook folder picker through late-bound COM,
' releases COM objects, turns DBNull into strings, and writes a daily trace log.
Imports Microsoft.Win32
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Data.OleDb
Imports System.IO

Public Module mdlEmailSub

#Region "Windows API"

    ''' <summary>
    ''' Locale identifier and information-type values in the form GetLocaleInfo takes as its Locale
    ''' and LCType arguments.
    ''' </summary>
    Public Const LOCALE_SYSTEM_DEFAULT As Short = &H800
    Public Const LOCALE_SENGCOUNTRY As Integer = &H1002

    ''' <summary>
    ''' The ANSI entry point is bound explicitly, so the StringBuilder receives text in the system
    ''' code page; cchData is its capacity in characters.
    ''' </summary>
    Public Declare Function GetLocaleInfo Lib "kernel32" _
                            Alias "GetLocaleInfoA" _
                            (ByVal Locale As Int32, _
                             ByVal LCType As Int32, _
                             ByVal lpReturnedString As System.Text.StringBuilder, _
                             ByVal cchData As Int32) As Int32
    ''' <summary>
    ''' Auto lets the runtime choose the ANSI or Unicode entry point and marshal strings to match;
    ''' lpDefault is copied when the section, key or file is absent.
    ''' </summary>
    Public Declare Auto Function GetPrivateProfileString Lib "kernel32" _
                                (ByVal lpApplicationName As String, _
                                 ByVal lpKeyName As String, _
                                 ByVal lpDefault As String, _
                                 ByVal lpReturnedString As StringBuilder, _
                                 ByVal nSize As UInteger, _
                                 ByVal lpFileName As String) As UInteger

    ''' <summary>
    ''' Process handles are carried as UInteger; OpenProcess returns zero on failure, and a handle
    ''' it returns is given back with CloseHandle.
    ''' </summary>
    Public Declare Function OpenProcess Lib "kernel32.dll" _
                                        (ByVal dwAccess As UInteger, _
                                         ByVal fInherit As Boolean, _
                                         ByVal hObject As UInteger) As UInteger
    Public Declare Function TerminateProcess Lib "kernel32" _
                                            (ByVal hProcess As UInteger, _
                                             ByVal uExitCode As UInteger) As UInteger
    Public Declare Function CloseHandle Lib "kernel32" _
                                        (ByVal hObject As UInteger) As UInteger

    ''' <summary>
    ''' Access-right masks for the dwAccess argument of OpenProcess.
    ''' </summary>
    Public Const SYNCHRONIZE As UInteger = &H100000
    Public Const PROCESS_ALL_ACCESS As UInteger = &H1F0FFF
    Public Const PROCESS_TERMINATE As UInteger = &H1

#End Region

#Region "Outlook_OL"

    ''' <summary>
    ''' Numeric values of Outlook enumerations, so late-bound Outlook objects made with CreateObject
    ''' can be given them without referencing Outlook's type library.
    ''' </summary>
    Public Const Outlook_OlAttachmentType_olByValue As Integer = 1
    Public Const Outlook_OlDefaultFolders_olFolderInbox As Integer = 6
    Public Const Outlook_OlDefaultFolders_olFolderDrafts As Integer = 16
    Public Const Outlook_OlItemType_olMailItem As Integer = 0
    Public Const Outlook_OlMailRecipientType_olTo As Integer = 1
    Public Const Outlook_OlMailRecipientType_olCC As Integer = 2
    Public Const Outlook_OlSortOrder_olDescending As Integer = 2

#End Region

#Region "グローバル定数"
    Public glbLCL As String                 ' 固定文字（通信機器）
    Public glbHQS As Short                  ' 事業所区分
    Public glbAPPTITLE As String            ' タイトル
    Public glbAPPPATH As String             ' 実行パス
    Public glbAPPSYMBOL As String           ' システムシンボル
    Public glbSARCHFNAM As String           ' pdf検索ファイル名
    Public glbMailType As Short             ' メール作成タイプ(1:新規メール, 2:返信メール)
    Public glbAutoSend As Short             ' 自動送信(1:する, 2:しない)
    ''' <summary>
    ''' INI file whose [DB] PATH key both database readers use; it must be set before either runs.
    ''' </summary>
    Public glbINIFilePath As String
    ''' <summary>
    ''' File name appended directly to the INI PATH value to form the Data Source in GetEmailInfo.
    ''' </summary>
    Public glbEmailinfDB As String
    Public glbFExt As String                   ' PDFファイル拡張子(.pdf)

    '--------------------------------------------------------------------------------------------------
    ' コマンド・ライン（設計管理より実行の場合）()
    '--------------------------------------------------------------------------------------------------
    Public cmdPath As String              ' パス
    Public cmdSCode As String             ' 船コード
    ''' <summary>
    ''' Numeric, so GetEmailInfo splices it into the EMAIL_INF1 query text without quoting, e.g. 42
    ''' gives WHERE [ID]=42.
    ''' </summary>
    Public cmdUserN As Long               ' ユーザー番号

    '--------------------------------------------------------------------------------------------------
    ' 作業用変数
    '--------------------------------------------------------------------------------------------------
    Public parm_EMAIL_PRF As String    ' sender(7桁)
    ''' <summary>
    ''' Sender address, filled only by GetEmailInfo with Flag 3.
    ''' </summary>
    Public parm_EMAIL_FROM As String    ' from
    ''' <summary>
    ''' Flag 2 fills To and the CC fields from the ship's EMAIL_INF2 row, or sets them to "" when
    ''' that row had to be created.
    ''' </summary>
    Public parm_EMAIL_TO As String      ' to
    Public parm_EMAIL_CC1 As String     ' cc1
    Public parm_EMAIL_CC2 As String     ' cc2
    Public parm_EMAIL_CC3 As String     ' cc3
    ''' <summary>
    ''' Filled by Flag 2 from SREQSADDR only when EMAIL_INF3 has a row; otherwise it keeps its
    ''' previous value.
    ''' </summary>
    Public parm_EMAIL_TOMARS As String    ' toMARS

    Public parm_MAIL_MSVR As String
    ''' <summary>
    ''' Flag 1 fills server, port, account and password from EMAIL_INF3, and Flag 3 fills them from
    ''' the user's EMAIL_INF1 row, with different column names and default ports.
    ''' </summary>
    Public parm_MSVR_NAME As String     ' サーバー名
    Public parm_MSVR_PORT As Integer     ' ポート
    Public parm_MSVR_NAMEP As String     ' 予備サーバー名
    Public parm_MSVR_PORTP As Integer     ' 予備ポート
    Public parm_USER_ACCT As String     ' アカウント
    Public parm_USER_PWD As String      ' パスワード

    ' メール本文は共通（変数なので、値を格納）
    Public glbMSGSubj As String = ""
    Public glbMSGBody As String = ""
    Public fClickYes As Byte = 0

#End Region

    ''' <summary>
    ''' Loads mail settings into the parm_ globals by Flag. 1 reads the user's PRF and the shared
    ''' server settings. 2 reads the ship's recipients, inserting an empty row if the ship has none,
    ''' plus SREQSADDR. 3 reads the user's own server, login and sender. It returns False only when
    ''' the INI path is blank; other Flag values open and close the connection without reading.
    ''' Database exceptions are not caught here.
    ''' </summary>
    Public Function GetEmailInfo(ByVal Flag As Byte) As Boolean

        Dim oCmndDB As OleDbCommand                 'Command Object
        Dim oConnDB As OleDbConnection              'Connection Object
        Dim oAdptDB As OleDbDataAdapter             'Adapter Object
        Dim oDtblDB As DataTable                    '一時保管テーブル
        Dim pPath As StringBuilder
        Dim sPath As String

        pPath = New StringBuilder(256)
        oConnDB = New OleDbConnection
        oCmndDB = New OleDbCommand
        oAdptDB = New OleDbDataAdapter
        oDtblDB = New DataTable

        ' ファイル(EmailInf.ini)のパス名を読込む。
        GetPrivateProfileString("DB", "PATH", "", pPath, Convert.ToUInt32(pPath.Capacity), glbINIFilePath)

        sPath = pPath.ToString
        ' GetPrivateProfileString returns the empty default both when the INI file is missing and
        ' when [DB] PATH is absent or blank, so either case shows this message and stops before
        ' any connection is made.
        If sPath = "" Then
            MessageBox.Show("File(" & glbINIFilePath & ") is not found.", glbAPPTITLE, _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        'DB接続
        oConnDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" & _
                                   ";Data Source=" & sPath & glbEmailinfDB & _
                                   ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"

        ' No separator is inserted between the INI PATH and glbEmailinfDB, so PATH must end with a
        ' backslash, e.g. "X:\mail\" plus "mail.mdb" gives X:\mail\mail.mdb.
        oConnDB.Open()
        oCmndDB.Connection = oConnDB

        Select Case Flag
            Case 1
                ' Access SQL 
                oCmndDB.CommandText = "SELECT * FROM EMAIL_INF1 WHERE [ID]=" & cmdUserN & ";"
                ' The first row is read without a count check, so this path expects an EMAIL_INF1
                ' row for cmdUserN.
                oAdptDB.SelectCommand = oCmndDB
                oDtblDB.Clear()                             'テーブルのクリア
                oAdptDB.Fill(oDtblDB)                       'データの抽出

                parm_EMAIL_PRF = DECODE_Str(oDtblDB.Rows(0).Item("PRF"))

                ' Access SQL 
                oCmndDB.CommandText = "SELECT * FROM EMAIL_INF3;"
                oAdptDB.SelectCommand = oCmndDB
                ' Clear drops the EMAIL_INF1 rows but keeps their columns; Fill then adds the
                ' EMAIL_INF3 columns beside them, so fields are read only by name.
                oDtblDB.Clear()                             'テーブルのクリア
                oAdptDB.Fill(oDtblDB)                       'データの抽出

                ' IIf evaluates both branches, so each item is read even when null; null text
                ' columns become "" and a null PORT becomes 110.
                parm_USER_ACCT = IIf(IsDBNull(oDtblDB.Rows(0).Item("USERID")), "", oDtblDB.Rows(0).Item("USERID"))   'アカウント
                parm_USER_PWD = IIf(IsDBNull(oDtblDB.Rows(0).Item("PASSWD")), "", oDtblDB.Rows(0).Item("PASSWD"))  'パスワード
                parm_MSVR_NAME = IIf(IsDBNull(oDtblDB.Rows(0).Item("MAILSRV")), "", oDtblDB.Rows(0).Item("MAILSRV"))    'サーバー名
                parm_MSVR_PORT = IIf(IsDBNull(oDtblDB.Rows(0).Item("PORT")), 110, oDtblDB.Rows(0).Item("PORT"))

            Case 2
                ' Access SQL 
                oCmndDB.CommandText = "SELECT * FROM EMAIL_INF2 WHERE [SHIP_CODE]=?;"
                ' Under OLE DB the ? placeholder is bound by position and the name is only a
                ' label; a Nothing cmdSCode is sent as "".
                oCmndDB.Parameters.AddWithValue("@SHIP_CODE", If(cmdSCode, ""))
                oAdptDB.SelectCommand = oCmndDB
                oDtblDB.Clear()                             'テーブルのクリア
                oAdptDB.Fill(oDtblDB)                       'データの抽出

                If oDtblDB.Rows.Count = 0 Then             'レコード件数

                    ' The SELECT's parameter is still attached, so this ? receives the same ship
                    ' code. Later calls then find the new row with null fields, which DECODE_Str
                    ' turns into "".
                    oCmndDB.CommandText = "INSERT INTO EMAIL_INF2 (SHIP_CODE) " & _
                                          "VALUES(?);"

                    oCmndDB.ExecuteNonQuery()

                    parm_EMAIL_TO = ""
                    parm_EMAIL_CC1 = ""
                    parm_EMAIL_CC2 = ""
                    parm_EMAIL_CC3 = ""

                Else

                    parm_EMAIL_TO = DECODE_Str(oDtblDB.Rows(0).Item("To"))
                    parm_EMAIL_CC1 = DECODE_Str(oDtblDB.Rows(0).Item("CC1"))
                    parm_EMAIL_CC2 = DECODE_Str(oDtblDB.Rows(0).Item("CC2"))
                    parm_EMAIL_CC3 = DECODE_Str(oDtblDB.Rows(0).Item("CC3"))

                End If
                ' Cleared so the unparameterized EMAIL_INF3 query is not sent the leftover
                ' ship-code parameter.
                oCmndDB.Parameters.Clear()
                ' Access SQL 
                oCmndDB.CommandText = "SELECT * FROM EMAIL_INF3;"
                oAdptDB.SelectCommand = oCmndDB
                oDtblDB.Clear()                             'テーブルのクリア
                oAdptDB.Fill(oDtblDB)                       'データの抽出
                ' Unlike Flag 1, an empty EMAIL_INF3 is tolerated here.
                If oDtblDB.Rows.Count > 0 Then             'レコード件数
                    parm_EMAIL_TOMARS = DECODE_Str(oDtblDB.Rows(0).Item("SREQSADDR"))
                End If

            Case 3
                '--SQL文
                oCmndDB.CommandText = "SELECT * FROM EMAIL_INF1 WHERE [ID]=" & cmdUserN & ";"
                oAdptDB.SelectCommand = oCmndDB
                oDtblDB.Clear()                             'テーブルのクリア
                oAdptDB.Fill(oDtblDB)                       'データの抽出
                parm_MSVR_NAME = IIf(IsDBNull(oDtblDB.Rows(0).Item("MAILSRV")), "", oDtblDB.Rows(0).Item("MAILSRV"))    'サーバー名
                ' A null PORT defaults to 587 here, not the 110 that Flag 1 uses.
                parm_MSVR_PORT = IIf(IsDBNull(oDtblDB.Rows(0).Item("PORT")), 587, oDtblDB.Rows(0).Item("PORT"))
                parm_USER_ACCT = IIf(IsDBNull(oDtblDB.Rows(0).Item("ACCOUNT")), "", oDtblDB.Rows(0).Item("ACCOUNT"))   'アカウント
                parm_USER_PWD = IIf(IsDBNull(oDtblDB.Rows(0).Item("PWD")), "", oDtblDB.Rows(0).Item("PWD"))  'パスワード
                parm_EMAIL_FROM = IIf(IsDBNull(oDtblDB.Rows(0).Item("FROMADDR")), "", oDtblDB.Rows(0).Item("FROMADDR"))  '送信元アドレス

        End Select

        'DB切断
        oConnDB.Close()
        ' These release steps run only when nothing above threw.
        oDtblDB.Dispose()       'テーブルの開放
        oAdptDB.Dispose()       'データアダプタの廃棄
        oCmndDB.Dispose()       'コマンドオブジェクトの解放
        oConnDB.Dispose()       'コネクションオブジェクトの解放

        Return True

    End Function


    '********************************************************************************
    '*  関数名      : Function getShipName() As String
    '*--------------------------------------------------------------------------------
    '  機能      　: 船名称の取得を行います。
    '*  返送値　    : 船名称
    '*  機能説明    : 船コードから船名称を取得する。
    '*  備考        : 
    '********************************************************************************
    '********************************************************************************
    '*  Name        : Function getShipName()
    '*--------------------------------------------------------------------------------
    '*  Return Value: Ship name
    '* 
    '*  Discription : Function reads ship name from database
    '*
    '********************************************************************************
    Public Function getShipName(ByVal SCode As String) As String

        ' Returns SHIP_NAME from M_SHIP in the INI PATH folder, or "" when the INI path is blank
        ' or no row matches; a Nothing code is searched as "".
        Dim oCmndDB As OleDbCommand                 'Command Object
        Dim oConnDB As OleDbConnection              'Connection Object
        Dim oAdptDB As OleDbDataAdapter             'Adapter Object
        Dim oDtblDB As DataTable                    '一時保管テーブル
        Dim pPath As StringBuilder
        Dim sPath As String

        pPath = New StringBuilder(256)
        oConnDB = New OleDbConnection
        oCmndDB = New OleDbCommand
        oAdptDB = New OleDbDataAdapter
        oDtblDB = New DataTable

        ' Setting the result first makes the early exit and the no-match path both return "".
        getShipName = ""

        '設定ファイルの読込み
        GetPrivateProfileString("DB", "PATH", "", pPath, Convert.ToUInt32(pPath.Capacity), glbINIFilePath)

        sPath = pPath.ToString
        If sPath = "" Then
            MessageBox.Show("File(" & glbINIFilePath & ") is not found.", glbAPPTITLE, _
                                MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return ""
        End If

        'DB接続
        oConnDB.ConnectionString = "Provider=Microsoft.Jet.OLEDB.4.0" & _
                                   ";Data Source=" & sPath & "ADMAXC_DB.mdb" & _
                                   ";Jet OLEDB:Database Password=YOUR_DB_PASSWORD;"
        ' As in GetEmailInfo, the fixed file name is appended to PATH with no separator.
        oConnDB.Open()
        oCmndDB.Connection = oConnDB

        '--SQL文
        oCmndDB.CommandText = "SELECT * FROM M_SHIP WHERE [SHIP_CODE]=?;"
        oCmndDB.Parameters.AddWithValue("@SHIP_CODE", If(SCode, ""))

        'データの抽出----------------
        oAdptDB.SelectCommand = oCmndDB
        oDtblDB.Clear()                             'テーブルのクリア
        oAdptDB.Fill(oDtblDB)                       'データの抽出

        If oDtblDB.Rows.Count > 0 Then             'レコード件数
            ' When the ship code occurs more than once, only the first returned row is used.
            getShipName = oDtblDB.Rows(0).Item("SHIP_NAME")
        End If

        'DB切断
        oConnDB.Close()

        oDtblDB.Dispose()       'テーブルの開放
        oAdptDB.Dispose()       'データアダプタの廃棄
        oCmndDB.Dispose()       'コマンドオブジェクトの解放
        oConnDB.Dispose()       'コネクションオブジェクトの解放

    End Function

#Region "Outlook_Sub"

    ' **************************************************
    ' <summary>
    ' outlookのフォルダ選択画面を表示する
    ' </summary>
    ' <returns>選択したフォルダパス（キャンセル時は"")</returns>
    ' <remarks>
    ' outlookのフォルダ選択画面を表示して
    ' 選択されたフォルダのパス文字列を返す。
    ' キャンセルの場合""を返す。
    ' </remarks>
    ' **************************************************
    Public Function fncOutlookFolderBrowser() As String

        ' Starts or attaches to Outlook by late binding, shows the MAPI namespace's folder picker,
        ' and returns the chosen folder's FolderPath, or "" when PickFolder returns Nothing on
        ' cancel.
        Dim objSelectFolder As Object
        Dim objApplication As Object
        Dim objNameSpace As Object

        objApplication = CreateObject("Outlook.Application")

        objNameSpace = objApplication.GetNamespace("MAPI")

        objSelectFolder = objNameSpace.PickFolder()

        If objSelectFolder Is Nothing Then
            fncOutlookFolderBrowser = ""

        Else
            fncOutlookFolderBrowser = objSelectFolder.FolderPath
        End If
    End Function

    ' **************************************************
    ' <summary>
    ' COMオブジェクトの解放
    ' </summary>
    ' <param name="pObj">解放対象COMオブジェクト</param>
    ' <remarks>
    ' COMオブジェクトを解放する
    ' </remarks>
    ' **************************************************
    Public Sub releaseComObj(ByRef pObj As Object)

        ' ReleaseComObject returns the remaining wrapper reference count, so looping to zero drops
        ' every reference this process holds. ByRef lets the caller's variable be cleared. Nothing
        ' and non-COM objects pass through unchanged.
        If Not pObj Is Nothing Then
            If Marshal.IsComObject(pObj) Then
                Do While Marshal.ReleaseComObject(pObj) > 0
                Loop
                pObj = Nothing
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Turns DBNull into "" and converts any other value to String by late-bound conversion, e.g.
    ''' the number 5 becomes "5"; Nothing is not DBNull, so it comes back as Nothing.
    ''' </summary>
    Public Function DECODE_Str(ByVal pStr As Object) As String

        ' パラメーター： pstr	Object	--> 変換対象文字列
        ' パラメーター： DECODE_Str	string	<--	... 変換後の文字列
        '
        DECODE_Str = ""
        If IsDBNull(pStr) = False Then
            DECODE_Str = pStr
        End If

    End Function

    ''' <summary>
    ''' 一般ログを書き込む
    ''' </summary>
    ''' <param name="msg">メッセージ</param>
    ''' <param name="ex">例外オブジェクト</param>
    ''' <remarks>当日のログファイル(\Log\Email_TraceLogdd.log)へ書き込む
    ''' 翌日の日付のログファイルがあった場合は、削除する。
    ''' </remarks>
    Public Sub WriteTraceLog(ByVal msg As String, Optional ByVal ex As Exception = Nothing)

        ' Files are named by day of month only, so at most 31 are reused month after month.
        ' Deleting tomorrow's file on each write means that on the 15th Email_TraceLog16.log is
        ' removed, and the 16th starts fresh rather than appending to last month's lines.
        Try
            ' One timestamp is taken so the file name, the deletion target and the line prefix
            ' agree even across midnight.
            Dim now As DateTime = DateAndTime.Now

            'Logフォルダの作成
            Dim path As String = Application.StartupPath & "\Log"
            ' CreateDirectory does nothing when the folder already exists.
            Directory.CreateDirectory(path)

            '書き込むファイル名(\Log\Email_TraceLogdd.log)
            Dim logfile As String = path & "\" & "Email_TraceLog" & now.ToString("dd") & ".log"
            '消去するファイル名(翌日の日付\Log\Email_TraceLogdd.log)
            Dim delfile As String = path & "\" & "Email_TraceLog" & now.AddDays(1).ToString("dd") & ".log"

            'ログファイルの削除(存在していた場合)
            File.Delete(delfile)

            '書き込む文字列を組み立てる
            Dim txt As String = now.ToString("yyyy/MM/dd HH:mm:ss") & vbTab & msg
            ' ex.ToString adds the exception type, message and stack trace after a tab, which may
            ' spread the entry over several lines.
            If ex IsNot Nothing Then
                txt = txt & vbTab & ex.ToString
            End If

            'ログファイルにメッセージを書き込む
            Dim sw As StreamWriter = Nothing
            Try
                'true は追記モード false は新規作成モード
                sw = New StreamWriter(logfile, True, Encoding.GetEncoding("Shift-JIS"))
                sw.WriteLine(txt)
            Catch e As Exception
                'ログ書き込みで例外が発生しても元のメソッドでは、よしとする。
            Finally
                ' Finally closes the writer even if WriteLine fails; both Catch blocks swallow
                ' errors, so logging never throws into the caller.
                If sw IsNot Nothing Then
                    sw.Close()
                End If
            End Try

        Catch ex2 As Exception
            'ログ書き込みで例外が発生しても元のメソッドでは、よしとする。
        End Try
    End Sub

End Module
