''' <summary>
''' Holds the program-wide state and the start-up sequence. Main ends the program if another
''' instance runs or InitApp fails, and otherwise runs frmAP011. InitApp first sets the user, date
''' separator, date pattern and log paths, then reads key=value lines from IDPARAM.INI in the DAT
''' folder beside the program folder (keys trimmed and matched in any case, lines with no key before
''' = skipped), then opens the BK35 connection that becomes goFC for all other modules. Without
''' BK35CNTSTR the connection string stays empty, the connect fails, and the message shows
''' ConnectADO's reason from vMsg.
''' </summary>
Public Module modMain
    Public goFC As FitsConnection
    Public vSQL As String
    Public vMsg As String
    Public vRecAffected As Integer
    Public gIDMENUCNTSTR As String
    Public gUserID As String
    Public gDateSep As String
    Public gCalendar As String
    Public gLOGFile As String
    Public gERRFile As String

    Sub Main()
        If App.PrevInstance Then End
        If InitApp() = False Then End
        Application.Run(New frmAP011)
    End Sub

    ''' <summary>
    ''' 讀取 DAT\IDPARAM.INI, 設定共用變數, 連接 BK35 資料庫
    ''' </summary>
    Public Function InitApp() As Boolean
        On Error GoTo L1
        Dim bReturn As Boolean = False
        Dim sINIFile As String = App.Path & "\..\DAT\IDPARAM.INI"
        Dim sBK35CNTSTR As String = ""
        Dim oConn As ADODB.Connection
        Dim sLine As String
        Dim iPos As Integer

        gUserID = Environment.UserName
        gDateSep = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.DateSeparator
        gCalendar = "yyyy" & gDateSep & "MM" & gDateSep & "dd"
        gLOGFile = App.Path & "\..\LOG\" & App.EXEName & ".LOG"
        gERRFile = App.Path & "\..\LOG\" & App.EXEName & ".ERR"
        If FileExists(sINIFile) Then
            For Each sLine In File.ReadAllLines(sINIFile, Text.Encoding.Default)
                iPos = InStr(sLine, "=")
                If iPos < 2 Then Continue For
                Select Case UCase(Trim(Left(sLine, iPos - 1)))
                    Case "BK35CNTSTR"
                        sBK35CNTSTR = Trim(Mid(sLine, iPos + 1))
                    Case "IDMENUCNTSTR"
                        gIDMENUCNTSTR = Trim(Mid(sLine, iPos + 1))
                End Select
            Next
        End If
        If ConnectADO(sBK35CNTSTR, oConn, 30) = False Then
            frmSure.ShowMsg(_T("無法連接資料庫", "") & ": " & sBK35CNTSTR & vbCrLf & vMsg, App.Title, False)
            GoTo L0
        End If
        goFC = New FitsConnection(oConn, "BK35")
        bReturn = True
L0:
        On Error Resume Next
        Return bReturn
L1:
        ErrorProc("InitApp")
        Resume L0
    End Function
End Module
