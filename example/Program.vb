' The calling program's part: fills the values that EmailLib reads, then opens a settings dialog
' or prints what GetEmailInfo and getShipName return.
' EmailLibExample <ini file> <user number> <ship code> <1|2|3|info>
Module Program

    ''' <summary>
    ''' Returns the process exit code: 0 once a dialog has closed or the info has been printed, and
    ''' 2 for a wrong argument count or an unknown job. A user number that is not numeric makes CLng
    ''' throw before any job runs.
    ''' </summary>
    Function Main(ByVal args As String()) As Integer
        If args.Length <> 4 Then
            Console.Error.WriteLine("usage: EmailLibExample <ini file> <user number> <ship code> <1|2|3|info>")
            Return 2
        End If
        ' Every global is filled before the Select Case, so each dialog and each GetEmailInfo call
        ' sees the same INI path, user, ship and region.
        glbAPPTITLE = "EmailLib Example"
        glbINIFilePath = args(0)
        glbEmailinfDB = "EmailInf.mdb"
        cmdUserN = CLng(args(1))
        cmdSCode = args(2)
        ' This is the region's English name, such as "Japan"; FormTests shows that this value
        ' gives frmSettings a Japanese font.
        glbLCL = System.Globalization.RegionInfo.CurrentRegion.EnglishName

        Select Case args(3)
            Case "1"
                Using form As New frmSettings()
                    ' The DialogResult is printed by name, e.g. "OK", or "Abort" when the dialog
                    ' gives up on a missing database path.
                    Console.WriteLine(form.ShowDialog().ToString())
                End Using
            Case "2"
                Using form As New frmSettings2()
                    Console.WriteLine(form.ShowDialog().ToString())
                End Using
            Case "3"
                Using form As New frmSettings3()
                    Console.WriteLine(form.ShowDialog().ToString())
                End Using
            Case "info"
                ' VB evaluates arguments left to right, so GetEmailInfo(1) runs before the parm_
                ' globals after it are read, and they print what that call just filled.
                Console.WriteLine("GetEmailInfo(1) = {0}: PRF={1} USER_ACCT={2} USER_PWD={3} MSVR_NAME={4} MSVR_PORT={5}",
                                  GetEmailInfo(1), parm_EMAIL_PRF, parm_USER_ACCT, parm_USER_PWD, parm_MSVR_NAME, parm_MSVR_PORT)
                Console.WriteLine("GetEmailInfo(2) = {0}: TO={1} CC1={2} CC2={3} CC3={4} TOMARS={5}",
                                  GetEmailInfo(2), parm_EMAIL_TO, parm_EMAIL_CC1, parm_EMAIL_CC2, parm_EMAIL_CC3, parm_EMAIL_TOMARS)
                Console.WriteLine("GetEmailInfo(3) = {0}: MSVR_NAME={1} MSVR_PORT={2} USER_ACCT={3} USER_PWD={4} FROM={5}",
                                  GetEmailInfo(3), parm_MSVR_NAME, parm_MSVR_PORT, parm_USER_ACCT, parm_USER_PWD, parm_EMAIL_FROM)
                ' A ship with no name prints an empty string here.
                Console.WriteLine("getShipName({0}) = {1}", cmdSCode, getShipName(cmdSCode))
            Case Else
                Console.Error.WriteLine("unknown job: " & args(3))
                Return 2
        End Select
        Return 0
    End Function

End Module
