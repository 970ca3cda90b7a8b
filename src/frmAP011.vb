Imports C1.Win.C1FlexGrid

''' <summary>
''' Form that imports text files from user-chosen folders in four ways. DD*.TXT files go to
''' transactions or customers, InvD*.TXT files go through bmBK3, PO* files fill order tables, and a
''' fixed list of restore files refreshes the main database, a second IDMENU database, an INI file
''' and the registry. Each list grid is filled by ListFileInDir from the folder in its text box.
''' Each load button walks the grid rows and writes a status into the row. The shared vSQL, vMsg and
''' goFC carry the SQL text, the message text and the main connection.
''' </summary>
Public Class frmAP011
    ''' <summary>
    ''' Version tag. It is shown in lblMsg and written to the log when the form starts.
    ''' </summary>
    Private msVER_ID As String = "U.220109"
    ''' <summary>
    ''' Called from the constructor, so every control already exists. It picks a default folder: the
    ''' BakPath parameter if the lookup succeeds, otherwise a fixed path, and App.Path if that
    ''' folder is missing. The same folder seeds the DD list, the InvD list and the folder dialog.
    ''' The PO grid keeps only its header until a folder is picked.
    ''' </summary>
    Private Sub initForm()
        '20131216
        On Error GoTo L1
        ' The sizer and the wait cursor are restored only at the end of the normal path. An error
        ' resumes at L0, which does not restore them.
        C1SizerLight1.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        DoEvents()

        Dim oToolTip As New ToolTip
        '將 Help 加到 Control 中
        oToolTip.SetToolTip(lblProgID, App.UpdateDate)
        Me.Text = ""
        initCaption(Me, False)
        lblDate.Text = Format(Now(), gCalendar)
        lblMode.Text = gUserID
        lblMsg.Text = msVER_ID
        WriteLog(lblProgID.Text + ": " + msVER_ID)

        ' The timer is configured but left disabled. If enabled, its Tick would overwrite the user
        ' ID in lblMode with the clock.
        Timer1.Interval = 1000
        Timer1.Enabled = False
        ClearForm(Me)

        Dim vValue As String
        Dim vDir As String
        ' When the BakPath lookup returns False, the fixed default folder is used instead of
        ' vValue.
        If goFC.GetParamValue("BakPath", vValue) = False Then
            vDir = "C:\BK35\DAT"
        Else
            vDir = vValue
        End If
        ' A configured or default folder that does not exist falls back to the application folder,
        ' so the lists are never built from a missing path.
        If DirExists(vDir) = False Then
            vDir = App.Path
        End If
        FolderBrowserDialog1.SelectedPath = vDir

        With fgList
            ' The DD list is two columns: file name and status. Names containing DDMENU are left
            ' out of the DD*.TXT match.
            Dim oFG As New FitsGrid(fgList)
            oFG.Cols = 2
            oFG.FormatString = _T("資料檔名|作業狀態", "")
            oFG.ColAlign(0) = TextAlignEnum.LeftCenter
            oFG.ColAlign(1) = TextAlignEnum.CenterCenter
            oFG.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionListBox
            txtDir.Text = vDir
            ListFileInDir(vDir, "DD*.TXT", fgList, "DDMENU")
        End With

        txtDirInvD.Text = vDir
        ' fgList1 is set up through the classic grid members rather than FitsGrid. It lists
        ' InvD*.TXT files with no exclusion.
        With fgList1
            .Cols = 2
            GridFunc.FGSetHeader(fgList1, _T("資料檔名|作業狀態", ""))
            .ColAlignment(0) = C1.Win.C1FlexGrid.Classic.AlignmentSettings.flexAlignLeftCenter
            .ColAlignment(1) = C1.Win.C1FlexGrid.Classic.AlignmentSettings.flexAlignCenterCenter
            .SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionListBox
            ListFileInDir(vDir, "InvD*.TXT", fgList1, "")
        End With


        With fgList2
            Dim oFG As New FitsGrid(fgList2)
            oFG.Cols = 2
            ' Only the header row is kept. The PO list is filled when cmdSelectDir2 picks a
            ' folder.
            oFG.Rows = 1
            oFG.FormatString = _T("資料檔名|作業狀態", "")
            oFG.ColAlign(0) = TextAlignEnum.LeftCenter
            oFG.ColAlign(1) = TextAlignEnum.CenterCenter
            oFG.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionListBox
            oFG.AutoSize(0, -1)
        End With
        ' Builds the fixed restore list in fg3. Its tab page is then hidden, although its handlers
        ' stay wired.
        InitRestoreBK35SD()
        Me.pag3.TabVisible = False
        Me.Cursor = Cursors.Default
        DoEvents()
        C1SizerLight1.Enabled = True
' Shared error pattern. Any error jumps to L1, ErrorProc reports it with the routine name, and
' Resume L0 clears the error and leaves through the cleanup lines.
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("initForm")
        Resume L0
    End Sub
    ''' <summary>
    ''' Opens the log file in a text viewer. If the file is missing, only a message in lblMsg is
    ''' shown.
    ''' </summary>
    Private Sub lblDate_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDate.DoubleClick
        On Error GoTo L1
        Dim sMsg As String = ""
        If FileExists(gLOGFile) Then
            OpenTxtFile(gLOGFile)
        Else
            sMsg = _T("沒找到檔案:", "") + gLOGFile
            DisplblMsg(lblMsg, sMsg, 0)
        End If
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("lblDate_DoubleClick")
        Resume L0
    End Sub

    ''' <summary>
    ''' Same as the date label, but for the error file gERRFile.
    ''' </summary>
    Private Sub lblMode_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMode.DoubleClick
        On Error GoTo L1
        Dim sMsg As String = ""
        If FileExists(gERRFile) Then
            OpenTxtFile(gERRFile)
        Else
            sMsg = _T("沒找到檔案:", "") + gERRFile
            DisplblMsg(lblMsg, sMsg, 0)
        End If
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("lblMode_DoubleClick")
        Resume L0
    End Sub
    ''' <summary>
    ''' The pair "-","-" acts as a reset: it cuts fgList back to its header row. Any other call
    ''' appends a tab-separated row of timestamp, type and message, and also writes type:message to
    ''' the log.
    ''' </summary>
    Private Sub writeFG(ByVal psType As String, ByVal psMessage As String)
        On Error GoTo L1
        If psType = "-" And psMessage = "-" Then
            fgList.Rows = 1
            Exit Sub
        End If
        Dim sMsg As String
        sMsg = Format(Now, "yyyy-MM-dd HH:mm:ss") + vbTab + psType + vbTab + (psMessage)
        fgList.AddItem(sMsg)
        WriteLog(psType + ":" + psMessage)
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("writeFG")
        Resume L0
    End Sub

    ''' <summary>
    ''' End stops the whole application at once, without raising the form's closing events.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        End
    End Sub
    Private Sub frmAP011_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Only runs if Timer1 is enabled. It replaces the user ID in lblMode with the current time
        ' each second.
        lblMode.Text = Format(Now, "HH:mm:ss")
    End Sub

    Private Sub cmdViewLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim vFilename As String
        On Error GoTo L1
        vFilename = Application.StartupPath

L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("cmdViewLog_Click")
        Resume L0
    End Sub

    ''' <summary>
    ''' Sets the program label's tooltip to the creation time of the running assembly file. The path
    ''' is rebuilt from StartupPath plus the assembly's file name. Each click creates a new ToolTip
    ''' object.
    ''' </summary>
    Private Sub lblProgID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblProgID.Click
        On Error GoTo L1
        Dim vFilePath As String
        Dim vFileFullname As String
        Dim vFilename As String
        Dim vCreateTime

        vFilePath = Application.StartupPath
        vFileFullname = System.Reflection.Assembly.GetExecutingAssembly.Location
        vFilename = System.IO.Path.GetFileName(vFileFullname)
        Dim finfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(vFilePath + "\" + vFilename)
        vCreateTime = finfo.CreationTime
        Dim oToolTip As New ToolTip
        '將 Help 加到 Control 中
        oToolTip.SetToolTip(lblProgID, vCreateTime)
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("lblProgID_Click")
        Resume L0
    End Sub

    Private Sub cmdExec_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    Private Sub cmdViewLog_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' initForm must follow InitializeComponent because it reads and configures the
    ''' designer-created controls.
    ''' </summary>
    Public Sub New()
        ' 此為設計工具所需的呼叫。
        InitializeComponent()
        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。
        initForm()
    End Sub
    ''' <summary>
    ''' One handler serves three buttons; the sender is compared by reference to choose the target.
    ''' cmdSelectDir refreshes the DD list, cmdSelectDir2 the PO list (PO*.*), and cmdSelectDir3
    ''' sets the restore folder and rechecks fg3. Cancel changes nothing. The dialog is shared, so
    ''' it opens at the last folder picked.
    ''' </summary>
    Private Sub cmdSelectDir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSelectDir.Click, cmdSelectDir2.Click, cmdSelectDir3.Click
        On Error GoTo L1
        Dim vButton As Button
        vButton = TryCast(sender, Button)
        If FolderBrowserDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Dim vDir As String
            vDir = FolderBrowserDialog1.SelectedPath
            If vButton Is cmdSelectDir Then
                txtDir.Text = vDir
                ListFileInDir(vDir, "DD*.TXT", fgList, "DDMENU")
            End If
            If vButton Is cmdSelectDir2 Then
                txtOrderDir.Text = vDir
                ListFileInDir(vDir, "PO*.*", fgList2, "")
            End If
            If vButton Is cmdSelectDir3 Then
                txtRestoreDir.Text = vDir
                CheckBK35SDFile()
            End If
        End If
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("cmdSelectFile_Click")
        Resume L0
    End Sub

    ''' <summary>
    ''' Resets the grid to its fixed rows first, so a missing folder leaves an empty list rather
    ''' than stale names. Files matching psPattern are added, except those whose name contains
    ''' psException (case-insensitive). For example, with "DD*.TXT" and "DDMENU", DDCD01.TXT is
    ''' listed and DDMENU01.TXT is skipped. An empty psException skips nothing. GetFiles does not
    ''' promise any sort order.
    ''' </summary>
    Private Sub ListFileInDir(ByVal psDir As String, ByVal psPattern As String, ByVal pGrid As C1.Win.C1FlexGrid.C1FlexGrid, Optional psException As String = "")
        Dim oDir As System.IO.DirectoryInfo
        '20130423
        On Error GoTo L2
        Dim oFileInfo As System.IO.FileInfo
        ' With no grid there is nothing to fill, so the routine returns silently.
        If pGrid Is Nothing Then Exit Sub
        Dim oFG As New FitsGrid(pGrid)
        oFG.Rows = oFG.FixedRows
        ' A missing folder skips the column autosize and leaves the emptied grid.
        If DirExists(psDir) = False Then GoTo L1
        oDir = New System.IO.DirectoryInfo(psDir)

        Dim oFiles As System.IO.FileInfo() = oDir.GetFiles(psPattern)
        For Each oFileInfo In oFiles
            If psException <> "" Then
                ' Jumping to L0 just before Next works as a continue for excluded names.
                If InStr(oFileInfo.Name, psException, CompareMethod.Text) > 0 Then GoTo L0
            End If
            oFG.AddRow(oFileInfo.Name)
L0:
        Next
        oFG.AutoSize(0, -1)
L1:
        On Error Resume Next
        Exit Sub
L2:
        ErrorProc("ProcessName")
        Resume L1
    End Sub

    ''' <summary>
    ''' Fills fg3 with four columns: system code, file name, status and note. Column 0 decides the
    ''' folder and the load target in both CheckBK35SDFile and cmdRestoreBK35SD_Click. The row order
    ''' is the order the restore runs. xxPARAM appears under both BK35 and IDMENU, and each row
    ''' loads into its own database.
    ''' </summary>
    Sub InitRestoreBK35SD()
        On Error GoTo L1
        With fg3
            Dim oFG As New FitsGrid(fg3)
            With oFG
                .Cols = 4
                .FormatString = _T("系統代號|資料檔名|狀態|作業說明", "")
                .ColWidth(0) = 80
                .ColWidth(1) = 120
                .ColWidth(2) = 60
                .ColWidth(3) = 100
                For I As Integer = 0 To .LastCol
                    .FixedColAlign(I) = TextAlignEnum.CenterCenter
                    If I = 2 Then
                        .ColAlign(I) = TextAlignEnum.CenterCenter
                    Else
                        .ColAlign(I) = TextAlignEnum.LeftCenter
                    End If
                Next
                .ExtendLastCol = True

                .Rows = 1
                .AddRow("BK35" & vbTab & "TBLAREA")
                .AddRow("BK35" & vbTab & "TBLINFO")

                .AddRow("BK35" & vbTab & "MENUTYPE")
                .AddRow("BK35" & vbTab & "MENUITEM")
                .AddRow("BK35" & vbTab & "MENUNOTE")

                .AddRow("BK35" & vbTab & "KPORT")
                .AddRow("BK35" & vbTab & "MATLIST")
                .AddRow("BK35" & vbTab & "MATUSAGE")

                .AddRow("BK35" & vbTab & "RPTTIMESET")
                .AddRow("BK35" & vbTab & "xxCODETYPE")
                .AddRow("BK35" & vbTab & "xxCODE")
                .AddRow("BK35" & vbTab & "SHIFT")
                .AddRow("BK35" & vbTab & "xxPARAM")
                .AddRow("BK35" & vbTab & "BKINI")

                .AddRow("IDMENU" & vbTab & "ID_APSYS")
                .AddRow("IDMENU" & vbTab & "ID_MENU")
                .AddRow("IDMENU" & vbTab & "ID_MENUITEM")
                .AddRow("IDMENU" & vbTab & "ID_PROG")
                .AddRow("IDMENU" & vbTab & "xxPARAM")
                .AddRow("IDMENU" & vbTab & "ID_GRP")
                .AddRow("IDMENU" & vbTab & "ID_USER")
                .AddRow("IDMENU" & vbTab & "ID_RIGHT")
                ' The single REG row uses the file REG_SERVER101 when gDateSep is "-", and
                ' REG_SERVER otherwise.
                If gDateSep = "-" Then
                    .AddRow("REG" & vbTab & "REG_SERVER101")
                Else
                    .AddRow("REG" & vbTab & "REG_SERVER")
                End If
                .SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionListBox
            End With
        End With
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("fmBK0011_InitRestoreBK35SD")
        Resume L0
    End Sub

    ''' <summary>
    ''' Only marks which restore files exist; it reads none of them. IDMENU rows look in an IDMENU
    ''' subfolder and other rows in the folder itself, always with a .TXT extension. For example,
    ''' row IDMENU/ID_USER with folder C:\R checks C:\R\IDMENU\ID_USER.TXT. It writes "V" plus the
    ''' relative name, or "-" plus a blank note. The restore button builds paths with the same rule.
    ''' </summary>
    Sub CheckBK35SDFile()
        On Error GoTo L1
        Dim sDir As String = txtRestoreDir.Text
        Dim I As Integer
        Dim sFullName As String
        Dim sName As String
        Dim sType As String
        Dim sFileName As String
        With fg3
            Dim oFG As New FitsGrid(fg3)
            With oFG
                For I = 1 To .LastRow
                    sType = .Item(I, 0)
                    sFileName = .Item(I, 1)
                    sFullName = ""
                    sName = ""
                    If sType = "IDMENU" Then
                        sFullName = sDir & "\IDMENU\" & sFileName & ".TXT"
                        sName = "IDMENU\" & sFileName & ".TXT"
                    Else
                        sFullName = sDir + "\" + sFileName + ".TXT"
                        sName = sFileName + ".TXT"
                    End If
                    If FileExists(sFullName) Then
                        .Item(I, 2) = "V"
                        .Item(I, 3) = sName
                    Else
                        .Item(I, 2) = "-"
                        .Item(I, 3) = ""
                    End If

                Next

            End With
        End With
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("fmBK0011_CheckBK35SDFile")
        Resume L0
    End Sub

    ''' <summary>
    ''' Requires a folder, at least one listed file, and a LOG folder beside the application folder.
    ''' When chkSelectFile is checked, only selected rows are loaded; otherwise every row is. The
    ''' button is hidden while rows load, because DoEvents lets other clicks through.
    ''' </summary>
    Private Sub cmdLoadDDfiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadDDfiles.Click
        Dim iRow As Integer
        Dim sFile As String
        Dim sPCFile As String
        Dim sDate As String
        Dim iValue As Integer
        Dim sMsg As String
        Dim sDir As String
        On Error GoTo L1
        lblMsg.Text = ""
        sDir = txtDir.Text
        If sDir = "" Then
            vMsg = _T("請先選擇目錄", "")
            DisplblMsg(lblMsg, vMsg, 0)
            GoTo L0
        End If
        If fgList.Rows <= 1 Then
            vMsg = _T("目錄下沒有資料檔", "")
            DisplblMsg(lblMsg, vMsg, 0)
            GoTo L0
        End If
        If DirExists(App.Path + "\..\LOG\") = False Then
            vMsg = _T("找不到備份目錄", "") & ":" + App.Path + "\..\LOG\"
            DisplblMsg(lblMsg, vMsg, 0)
            GoTo L0
        End If
        Me.Cursor = Cursors.WaitCursor
        cmdLoadDDfiles.Visible = False
        DoEvents()
        With fgList
            Dim oFG As New FitsGrid(fgList)
            With oFG
                For iRow = 1 To .Rows - 1
                    If chkSelectFile.Checked Then
                        If .IsSelected(iRow) = 0 Then
                            Continue For
                        End If
                    End If

                    sFile = fgList(iRow, 0)
                    ' Takes the 8 characters after the leading "DD" as a date. For DDCD files the
                    ' slice starts with "CD" and is not a date, but it is used only in the
                    ' non-DDCD branch.
                    sDate = Mid(sFile, 3, 8)
                    sDate = DateAddSep(sDate)

                    vMsg = sFile + _T("轉入", "")
                    DisplblMsg(lblMsg, vMsg, 0)
                    DoEvents()
                    sPCFile = sDir & "\" & sFile
                    sMsg = ""
                    If FileExists(sPCFile) = False Then
                        sMsg = _T("檔案不存在", "")
                    Else

                        iValue = 0
                        ' The first four characters, upper-cased, pick the loader. DDCD files go
                        ' to LoadCust; every other DD file first has ClearTxnData run for its
                        ' date. ClearTxnData runs even if the following load fails.
                        Select Case UCase(LeftFS(sFile, 4))
                            Case "DDCD"
                                If LoadCust(sPCFile, iValue) = False Then
                                    sMsg = _T("轉入失敗", "")
                                End If

                            Case Else
                                ClearTxnData(sDate)
                                If bmBK3.LoadBK3DDfile(sPCFile, iValue) = False Then
                                    sMsg = _T("轉入失敗", "")
                                End If
                        End Select
                    End If
                    ' The status column gets OK or the error text. After a failure the user is
                    ' asked whether to go on; answering no leaves later rows with their old
                    ' status.
                    If sMsg = "" Then
                        .Item(iRow, 1) = _T("轉入OK", "")
                    Else
                        .Item(iRow, 1) = sMsg
                        vMsg = _T("是否要繼續作業", "")
                        If frmSure.ShowMsg(vMsg, App.Title, True) = False Then
                            Exit For
                        End If
                    End If
                Next
            End With
        End With

' Reached on every exit (early checks, errors and completion), so the cursor and the button are
' always restored.
L0:
        On Error Resume Next
        Me.Cursor = Cursors.Default
        cmdLoadDDfiles.Visible = True
        DoEvents()
        Exit Sub
L1:
        ErrorProc("fmAP011_cmdLoadDDfiles_Click")
        Resume L0
    End Sub
    ''' <summary>
    ''' The first line is a header. Its names are unquoted and joined as the INSERT column list, and
    ''' the CUSTNO column index is found without regard to case. Each later line is split on commas,
    ''' so values must not contain commas. Tokens are otherwise passed into the SQL as written, so
    ''' text must already be quoted in the file. A customer with the same Custno is deleted and then
    ''' inserted again. If the header has no CUSTNO, reading tokens(-1) raises and the function
    ''' returns False.
    ''' </summary>
    Public Function LoadCust(psFile As String, ByRef piRecCount As Integer) As Boolean
        Dim sStr As String
        Dim iIndex As Integer
        Dim bReturn As Boolean = False
        Dim oRS As FitsRS
        On Error GoTo L1
        Dim colName As String
        Dim tokens() As String
        Dim col As String
        Dim custno As String
        Dim sValue As String
        Dim i As Integer
        Dim iK As Integer
        ' Reads with Encoding.Default, so the file must be in that code page.
        Dim fileLineReader As New System.IO.StreamReader(psFile, System.Text.Encoding.Default)

        sStr = fileLineReader.ReadLine()
        piRecCount = 0

        iIndex = -1
        tokens = Split(sStr, ",")
        col = ""
        colName = ""
        For iK = 0 To UBound(tokens)
            col = UnQuot(tokens(iK))
            If iK = 0 Then
                colName = col
            Else
                colName = colName + "," + col
            End If
            If col.ToUpper = "CUSTNO" Then iIndex = iK
        Next
        DoEvents()
        oRS = Nothing
        sValue = ""
        While fileLineReader.EndOfStream = False
            sStr = fileLineReader.ReadLine()
            tokens = Split(sStr, ",")
            For I = 0 To UBound(tokens)
                ' Empty fields become the SQL keyword NULL. A token wrapped in # at both ends has
                ' every # turned into a quote, so #A01# becomes 'A01'.
                If Len(tokens(I)) < 1 Then tokens(I) = "NULL"
                If LeftFS(tokens(I), 1) = "#" Then
                    If RightFS(tokens(I), 1) = "#" Then
                        tokens(I) = Replace(tokens(I), "#", "'")
                    End If
                End If
                If I = 0 Then
                    sValue = tokens(0)
                Else
                    sValue = sValue + "," + tokens(I)
                End If
            Next

            ' Custno is taken raw from the data tokens and goes into the WHERE clause with any
            ' quotes it carries in the file.
            custno = tokens(iIndex)
            If Trim(custno) <> "" Then
                vSQL = "Select * from Cust where Custno = " + custno
                oRS = goFC.Execute(vSQL, 0)
                If oRS.EOF = False Then
                    vSQL = "Delete from Cust where Custno = " + custno
                    goFC.Execute(vSQL, 0)
                End If
            End If
            ' Errors are trapped just around the INSERT. A failing customer is reported and
            ' logged, and the next line still loads; the count includes failed lines too.
            On Error Resume Next
            vSQL = "INSERT INTO CUST "
            vSQL = vSQL + " ( " & colName & " ) "
            vSQL = vSQL + " Values ( " & sValue & " ) "
            goFC.Execute(vSQL, 0)
            If Err.Number <> 0 Then
                Dim sMsg As String
                sMsg = _T("無法新增客戶", "") + ": " + custno + vbCrLf
                sMsg = sMsg + _T("原因", "") + ": " + vbCrLf
                sMsg = sMsg + "     " + Err.Description + vbCrLf + vbCrLf
                WriteLog(_T("無法新增客戶", "") + ":" + vSQL)
                frmSure.ShowMsg(sMsg, App.Title, False)
            End If
            On Error GoTo L1
            piRecCount = piRecCount + 1
        End While

        bReturn = True
L0:
        On Error Resume Next
        fileLineReader.Close()
        Return bReturn
L1:
        ErrorProc("LoadCust")
        Resume L0
    End Function

    ''' <summary>
    ''' Loads only the current row, ignoring chkSelectFile, and never asks whether to continue. The
    ''' DDCD branch skips the file-exists check, so a missing file surfaces as a failed LoadCust.
    ''' </summary>
    Private Sub cmdLoadSelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoadSelectFile.Click
        Dim sFile As String
        Dim sPCFile As String
        Dim sDate As String
        Dim iValue As Integer
        Dim sMsg As String
        Dim sDir As String
        Dim iIndex As Integer
        Dim iRow As Integer
        On Error GoTo L1
        lblMsg.Text = ""
        sDir = txtDir.Text
        iValue = 0
        If sDir = "" Then
            vMsg = _T("請先選擇目錄", "")
            DisplblMsg(lblMsg, vMsg, 0)
            GoTo L0
        End If
        If fgList.Rows <= 1 Then
            vMsg = _T("目錄下沒有資料檔", "")
            DisplblMsg(lblMsg, vMsg, 0)
            GoTo L0
        End If
        ' Row below 1 means the header row or no row is current.
        If fgList.Row < 1 Then
            vMsg = _T("沒有選擇資料檔", "")
            DisplblMsg(lblMsg, vMsg, 0)
            GoTo L0
        End If
        Me.Cursor = Cursors.WaitCursor
        cmdLoadSelectFile.Visible = False
        DoEvents()
        iRow = fgList.Row
        sFile = fgList.get_TextMatrix(iRow, 0)
        sDate = Mid(sFile, 3, 8)
        sDate = DateAddSep(sDate)

        vMsg = sFile + _T("轉入", "")
        DisplblMsg(lblMsg, vMsg, 0)
        DoEvents()
        iIndex = 0

        Select Case UCase(LeftFS(sFile, 4))
            Case "DDCD"
                sPCFile = sDir & "\" & sFile
                sMsg = ""
                If LoadCust(sPCFile, iValue) = False Then
                    sMsg = _T("轉入失敗", "")
                End If

            Case Else
                sPCFile = sDir & "\" & sFile
                sMsg = ""
                If FileExists(sPCFile) = False Then
                    sMsg = _T("檔案不存在", "")
                    fgList.set_TextMatrix(iRow, 1, sMsg)
                    GoTo L0
                End If

                ClearTxnData(sDate)
                If bmBK3.LoadBK3DDfile(sPCFile, iIndex) = False Then
                    sMsg = _T("轉入失敗", "")
                End If
        End Select
        If sMsg = "" Then
            fgList.set_TextMatrix(iRow, 1, _T("轉入OK", ""))
        Else
            fgList.set_TextMatrix(iRow, 1, sMsg)
        End If

L0:
        On Error Resume Next
        Me.Cursor = Cursors.Default
        cmdLoadSelectFile.Visible = True
        DoEvents()
        Exit Sub
L1:
        ErrorProc("cmdLoadSelectFile_Click")
        Resume L0
    End Sub

    ''' <summary>
    ''' Walks fgList2 like the DD loader, but disables the whole form during the run and sends each
    ''' file to ImportOrder. The store and order outputs are filled per file by ImportOrder.
    ''' </summary>
    Private Sub cmdLoadPOfiles_Click(sender As Object, e As EventArgs) Handles cmdLoadPOfiles.Click
        On Error GoTo L1
        Dim vMsg As String = ""
        Dim sFullName As String = ""
        Dim vDir = txtOrderDir.Text
        If vDir = "" Then
            vMsg = _T("請先選擇目錄", "")
            DisplblMsg(lblMsg, vMsg, 0)
            GoTo L0
        End If
        If fgList2.Rows <= 1 Then
            vMsg = _T("目錄下沒有資料檔", "")
            DisplblMsg(lblMsg, vMsg, 0)
            GoTo L0
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Disabling the form blocks input while DoEvents keeps the label repainting.
        Me.Enabled = False
        Dim sFileName
        Dim sStoreID
        Dim sOrderNo
        Dim I
        For I = 1 To fgList2.Rows - 1
            If chkSelectFile2.Checked Then
                If fgList2.IsSelected(I) = False Then
                    Continue For
                End If
            End If

            sFileName = fgList2.Item(I, 0)
            vMsg = sFileName & _T("轉入", "")
            DisplblMsg(lblMsg, vMsg, 0)
            DoEvents()
            sFullName = AddBackslash(vDir, "\") & sFileName
            Dim sMsg = ""
            If FileExists(sFullName) = False Then
                sMsg = _T("檔案不存在", "")
            Else
                If ImportOrder(vDir, sFileName, sStoreID, sOrderNo) = False Then
                    sMsg = _T("無法還原訂單資料", "")
                End If

            End If
            If sMsg = "" Then
                fgList2.Item(I, 1) = _T("轉入OK", "")
            Else
                fgList2.Item(I, 1) = sMsg
                vMsg = _T("是否要繼續作業", "")
                If frmSure.ShowMsg(vMsg, App.Title, True) = False Then
                    Exit For
                End If
            End If
        Next
L0:

        On Error Resume Next
        Me.Cursor = Cursors.Default
        Me.Enabled = True
        Exit Sub
L1:
        ErrorProc("cmdLoadPOfiles_Click")
        Resume L0
    End Sub
    ''' <summary>
    ''' The order number comes from the file name. The extension and the first two characters are
    ''' dropped, then the text is split at the first underscore after position 1. For example,
    ''' PO12345_S01.TXT gives order 12345 and store S01. With no underscore, or one in first
    ''' position, the whole rest is the order number and the store is empty. The outputs are set
    ''' before the PO prefix is checked, so a rejected name still returns parsed values.
    ''' </summary>
    Private Function ImportOrder(ByVal pvDir As String, ByVal pvFileName As String, ByRef pvStoreID As String, ByRef pvOrderNo As String) As Boolean
        Dim bReturn As Boolean = False
        Dim sFullName As String = ""
        Dim sOrderNo As String = ""
        Dim sMsg As String = ""
        Dim sStoreID As String = ""
        Dim oStreamReader As System.IO.StreamReader
        Dim J
        Dim iCount As Integer
        Dim iTableCount As Integer

        On Error GoTo L1
        If pvDir = "" Then GoTo L0
        If DirExists(pvDir) = False Then GoTo L0
        If pvFileName = "" Then GoTo L0
        sFullName = AddBackslash(pvDir, "\") & pvFileName
        If FileExists(sFullName) = False Then GoTo L0
        sOrderNo = GetFileNameNoExt(pvFileName)
        sOrderNo = Mid(sOrderNo, 3)
        Dim iPos = InStr(1, sOrderNo, "_", CompareMethod.Text)
        If iPos > 1 Then
            sStoreID = Mid(sOrderNo, iPos + 1)
            sOrderNo = Mid(sOrderNo, 1, iPos - 1)
        Else
            sStoreID = ""
        End If

        pvOrderNo = sOrderNo
        pvStoreID = sStoreID
        ' From here on, errors do not jump to L1. Each step that matters checks Err.Number itself,
        ' and any unchecked failure is passed over.
        On Error Resume Next
        ' The prefix check is case-insensitive. A non-PO name returns False before anything is
        ' deleted.
        If UCase(Mid(pvFileName, 1, 2)) <> "PO" Then GoTo L0

        ' Existing details (PO_I) are deleted first, then the header (PO_H), both matched by order
        ' number only. These rows are gone before the file is read, even if the import later
        ' fails.
        vSQL = "Delete from PO_I "
        vSQL += " Where OrderNO = " & QuotStr(sOrderNo, False)
        goFC.Execute(vSQL, 0)
        If Err.Number <> 0 Then
            sMsg = _T("無法刪除原有的訂單明細,訂單號", "") & ":" & sOrderNo & _T(" ,店代號:", "") & sStoreID
            GoTo L0
        End If

        vSQL = "Delete from PO_H "
        vSQL += " Where OrderNO = " & QuotStr(sOrderNo, False)
        goFC.Execute(vSQL, 0)
        If Err.Number <> 0 Then
            sMsg = _T("無法刪除原有的訂單,訂單號", "") & ":" & sOrderNo & _T(" ,店代號:", "") & sStoreID
            GoTo L0
        End If
        DoEvents()
        oStreamReader = New System.IO.StreamReader(sFullName, System.Text.Encoding.Default)

        Dim vTokens
        Dim sTableName = ""
        Dim sLineItem As String = ""
        Dim vColNames As String = ""
        Dim vColName As String = ""
        Dim vColValue As String = ""
        Dim iRNoCol As Integer = -1
        Dim bTableExist As Boolean
        iCount = 0
        Do While oStreamReader.EndOfStream = False
            sLineItem = oStreamReader.ReadLine()
            iCount = iCount + 1
            ' A line starting with TABLECSV opens a section. The table name is taken from the
            ' tenth character onward, skipping the tag and one separator, so "TABLECSV,PO_H" gives
            ' PO_H. The name DELETE ends the import at once with success. An unknown table aborts.
            If LeftFS(sLineItem, 8) = "TABLECSV" Then
                sTableName = Mid(sLineItem, 10)
                If UCase(sTableName) = "DELETE" Then
                    bReturn = True
                    GoTo L0
                End If
                bTableExist = goFC.TableExists(sTableName)
                If bTableExist = False Then
                    sMsg = "Table" & _T("不存在", "") & ",TableName = " & sTableName
                    GoTo L0
                End If
                iTableCount = 0
                ' The line after the tag holds the column names. Any RNO column is dropped from
                ' the list, and its index is kept so the same position is skipped in the data.
                sLineItem = oStreamReader.ReadLine()
                iCount = iCount + 1
                If Len(sLineItem) < 1 Then
                    sMsg = _T("欄位定義行的格式錯誤", "") & ",TableName = " & sTableName
                    GoTo L0
                End If
                iRNoCol = -1
                vTokens = Split(sLineItem, ",")
                For J = 0 To UBound(vTokens)
                    vColName = UCase(vTokens(J))
                    If vColName = "RNO" Then
                        iRNoCol = J
                    Else
                        ' The first kept column starts the list: index 0, or index 1 when RNO sits
                        ' at index 0. This overwrites the previous table's names.
                        If J = 0 Or (J = 1 And iRNoCol = 0) Then
                            vColNames = vTokens(J)
                        Else
                            vColNames = vColNames & "," & vTokens(J)
                        End If
                    End If
                Next
                ' The first data line is read here so it falls through to the insert below in the
                ' same pass.
                sLineItem = oStreamReader.ReadLine()
                iCount = iCount + 1
            End If
            ' Lines before the first TABLECSV are ignored.
            If sTableName = "" Then Continue Do
            '20150126
            vTokens = Split(sLineItem, ",")
            For J = 0 To UBound(vTokens)
                If J = iRNoCol Then Continue For
                If Len(vTokens(J)) < 1 Then
                    vTokens(J) = "NULL"
                End If
                ' Unlike LoadCust, any token that starts with # has all its # replaced by quotes;
                ' the end is not checked.
                If LeftFS(vTokens(J), 1) = "#" Then
                    vTokens(J) = Replace(vTokens(J), "#", "'")
                End If

                ' Uses the same first-kept rule as the names, so the values line up with the
                ' column list.
                If J = 0 Or (J = 1 And iRNoCol = 0) Then
                    vColValue = vTokens(J)
                Else
                    vColValue = vColValue & "," & vTokens(J)
                End If
            Next
            iTableCount = iTableCount + 1
            vSQL = "INSERT INTO " & sTableName
            vSQL = vSQL + " ( " & vColNames + " ) "
            vSQL = vSQL + " Values ( " & vColValue & " ) "
            goFC.Execute(vSQL, 0)
            ' The first failed INSERT logs its SQL and ends the import with False. Rows inserted
            ' before it remain.
            If Err.Number <> 0 Then
                sMsg = _T("資料庫寫入失敗", "") & ",TableName = " & sTableName & _T(",行數=", "") & iCount
                Call WriteLog(vSQL, gLOGFile)
                GoTo L0
            End If
            DoEvents()
        Loop
        bReturn = True
L0:
        On Error Resume Next
        ' If the reader was never opened, Close fails quietly under Resume Next.
        oStreamReader.Close()
        Return bReturn
L1:
        ErrorProc("fmBK0011_ImportOrder")
        Resume L0
    End Function

    ''' <summary>
    ''' Restores every fg3 row in order, with no prompt between rows; a missing file only marks its
    ''' own row. If ORDERH has rows with no OPDate, the user must confirm first. A second connection
    ''' from gIDMENUCNTSTR serves the IDMENU rows, and BK35 rows use goFC. Status goes to column 2
    ''' ("OK" or "-&gt;") and the count or message to column 3.
    ''' </summary>
    Private Sub cmdRestoreBK35SD_Click(sender As Object, e As System.EventArgs) Handles cmdRestoreBK35SD.Click
        Dim oFC As FitsConnection
        Dim oConn As ADODB.Connection
        Dim vMsg As String = ""
        Dim sMsg As String = ""
        Dim sFullName As String

        Dim sDir As String
        Dim iValue As Integer
        Dim sMsg2 As String
        On Error GoTo L1
        Dim iCount As Integer
        Dim oRS As FitsRS
        Dim iKeyin As Integer
        Dim iRow
        sDir = txtRestoreDir.Text
        iValue = 0
        If sDir = "" Then
            sMsg = _T("請先選擇目錄", "")
            DisplblMsg(lblMsg, sMsg, 0)
            GoTo L0
        End If
        If fg3.Rows <= 1 Then
            sMsg = _T("目錄下沒有載入資料檔", "")
            DisplblMsg(lblMsg, sMsg, 0)
            GoTo L0
        End If

        vSQL = "SELECT OrderPID FROM ORDERH"
        vSQL += " WHERE OPDate is NULL "
        oRS = goFC.Execute(vSQL, 0)
        If oRS.EOF = False Then
            vMsg = _T("還有未結帳資料", "") & "! " + vbCrLf
            vMsg = vMsg + _T("進行本作業可能會使交易資料對應錯誤", "") + vbCrLf
            vMsg = vMsg + _T("確定要執行嗎??", "")
            If frmSure.ShowMsg(vMsg, "", True) = False Then GoTo L0
        End If
        ' If this connection fails, the message shows the connection string and nothing is
        ' changed.
        If ConnectADO(gIDMENUCNTSTR, oConn, 10) = False Then
            vMsg = IDMsg("Connect_IDMENU_Fail", "", "", "") + vbCrLf + gIDMENUCNTSTR
            frmSure.ShowMsg(vMsg, "", False)
            GoTo L0
        End If
        Dim sName As String
        Dim sType As String
        oFC = New FitsConnection(oConn, "")
        For iRow = 1 To fg3.Rows - 1
            sType = fg3.Item(iRow, 0)
            sName = fg3.Item(iRow, 1)
            If sType = "IDMENU" Then
                sFullName = sDir & "\IDMENU\" & sName & ".TXT"
            Else
                sFullName = sDir + "\" + sName + ".TXT"
            End If
            sMsg = ""
            If FileExists(sFullName) = False Then
                sMsg = _T("檔案不存在", "")
            Else
                If sType = "BK35" Then
                    If sName = "BKINI" Then
                        ' BKINI is not a table: the file is copied over IDPARAM.INI in the DAT
                        ' folder beside the application folder, and the count is set to 1.
                        FileCopy(sFullName, App.Path & "\..\DAT\IDPARAM.INI")
                        iCount = 1
                    Else
                        ' The table is emptied before loading, so a failed load leaves it without
                        ' its old rows. vRecAffected receives the number of rows deleted.
                        vSQL = "DELETE FROM " & sName
                        goFC.Execute(vSQL, vRecAffected)
                        sMsg2 = sName & _T("資料清除筆數", "") & ":" & vRecAffected
                        DisplblMsg(lblMsg, sMsg2, 0)
                        Pause(0.5)
                        If sName = "xxPARAM" Then
                            ' xxPARAM goes through LoadxxParam, which updates by ParamID. The
                            ' other BK35 tables go through goFC.LoadText.
                            If LoadxxParam(sFullName, sName, iCount) = False Then
                                sMsg = _T("轉置失敗", "")
                            End If
                        Else
                            If goFC.LoadText(sFullName, sName, iCount, iKeyin, Nothing) = False Then
                                sMsg = _T("轉置失敗", "")
                            End If
                        End If
                    End If
                ElseIf sType = "IDMENU" Then
                    vSQL = "DELETE FROM " & sName
                    oFC.Execute(vSQL, vRecAffected)
                    sMsg2 = sName & _T("資料清除筆數", "") & ":" & vRecAffected
                    DisplblMsg(lblMsg, sMsg2, 0)
                    Pause(0.5)
                    If oFC.LoadText(sFullName, sName, iCount, iKeyin, Nothing) = False Then
                        sMsg = _T("轉置失敗", "")
                    End If
                ElseIf sType = "REG" Then
                    ' The REG file is first shown in fgReg, then written to the registry. sMsg is
                    ' always set here, success included, so the REG row always shows "->" with the
                    ' message.
                    If LoadRegistryToFG(fgReg, sFullName) = False Then
                        sMsg = _T("自文字檔讀入", "") + "Registry" + _T("失敗", "")
                    Else
                        If LoadRegistry(sFullName) = False Then
                            sMsg = _T("復原", "") + "Registry" + _T("失敗", "")
                        Else
                            sMsg = _T("復原", "") + "Registry" + _T("成功", "")
                        End If
                    End If
                    fgReg.AutoSize(0, fgReg.Cols - 1)
                Else
                    sMsg = "N/A"
                End If
            End If
            If sMsg = "" Then
                fg3.Item(iRow, 2) = "OK"
                ' iCount is not reset per row. It holds whatever the row's loader or the BKINI
                ' copy left in it.
                fg3.Item(iRow, 3) = _T("載入筆數:", "") + CStr(iCount)
            Else
                fg3.Item(iRow, 2) = "->"
                fg3.Item(iRow, 3) = sMsg
            End If
            sMsg = sName + _T("載入", "")
            DisplblMsg(lblMsg, sMsg, 0)
            Pause(0.5)
        Next iRow

' Runs on every exit, including the early checks where oConn was never opened; Resume Next absorbs
' that. MenuItem rows with a NULL CtrlFlag are set to an empty string each time.
L0:
        On Error Resume Next
        oConn.Close()
        vSQL = "Update MenuItem Set CtrlFlag = '' Where CtrlFlag is NULL "
        goFC.Execute(vSQL, 0)
        Exit Sub
L1:
        ErrorProc("cmdRestoreBK35SD_Click")
        Resume L0
    End Sub
    ''' <summary>
    ''' Skips the header line, then maps up to four fields per line to ParamID, ParamName,
    ''' ParamValue and Remark. A field that is empty or exactly '' becomes an empty string. The same
    ''' record object is reused, so a short line keeps the previous line's values in its missing
    ''' fields. The first failed AddNew or Update stops the load and returns False without setting
    ''' the count.
    ''' </summary>
    Private Function LoadxxParam(pvFileName As String, pvTable As String, ByRef pvRecCount As Integer) As Boolean
        Dim rsTmp As FitsRS
        Dim tokens As String()
        Dim iRowCount As Integer
        Dim sLine As String
        Dim bReturn As Boolean = False
        On Error GoTo L1
        Dim sTable As String
        Dim fileLineReader As New System.IO.StreamReader(pvFileName, System.Text.Encoding.Default)
        Dim oRec As New xxPARAM

        Dim iK As Integer
        sTable = pvTable
        iRowCount = 0
        sLine = fileLineReader.ReadLine()
        DoEvents()
        While fileLineReader.EndOfStream = False
            iRowCount = iRowCount + 1
            sLine = fileLineReader.ReadLine()
            tokens = Split(sLine, ",")
            For iK = 0 To UBound(tokens)
                If Len(tokens(iK)) < 1 Then tokens(iK) = ""
                If tokens(iK) = "''" Then
                    tokens(iK) = ""
                End If
                tokens(iK) = UnQuot(tokens(iK))
                Select Case iK
                    Case 0
                        oRec.ParamID = tokens(iK)
                    Case 1
                        oRec.ParamName = tokens(iK)
                    Case 2
                        oRec.ParamValue = tokens(iK)
                    Case 3
                        oRec.Remark = tokens(iK)
                End Select
            Next
            ' Both sides are upper-cased, so ParamID matches without regard to case. An existing
            ' row keeps its RNo and is updated in place rather than added again.
            goFC.SQL = "select * from xxparam where upper(paramid)= " & QuotStr(oRec.ParamID.ToUpper, False)
            rsTmp = goFC.Execute("", 0)
            If rsTmp.EOF Then
                If oRec.AddNew(goFC) = False Then GoTo L0
            Else
                oRec.RNo = ValFS(rsTmp("RNo") & "")
                If oRec.Update(goFC) = False Then GoTo L0
            End If
        End While

        pvRecCount = iRowCount
        bReturn = True

L0:
        On Error Resume Next
        fileLineReader.Close()
        Return bReturn
L1:
        ErrorProc("LoadxxParam")
        Resume L0
    End Function
    ''' <summary>
    ''' Clears the grid to its fixed rows, then adds one row per non-empty line, with commas turned
    ''' into tabs so each field fills a column. For example, "A,B,C,D" fills four cells. A missing
    ''' file shows a message box and returns False.
    ''' </summary>
    Public Function LoadRegistryToFG(pFG As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic, pvFileName As String) As Boolean
        '20131216
        On Error GoTo L1
        Dim bReturn As Boolean = False
        Dim sMsg As String = ""
        Dim oBuffer As System.IO.StreamReader
        Dim vString As String

        If FileExists(pvFileName) = False Then
            sMsg = "File Not Found:" & pvFileName
            MsgBox(sMsg)
        Else
            pFG.Rows = pFG.FixedRows
            oBuffer = New System.IO.StreamReader(pvFileName, System.Text.Encoding.Default)
            While oBuffer.EndOfStream = False
                vString = oBuffer.ReadLine()
                If vString <> "" Then
                    vString = Replace(vString, ",", vbTab)
                    pFG.AddItem(vString)
                End If
            End While

            bReturn = True
        End If
L0:
        On Error Resume Next
        oBuffer.Close()
        Return bReturn
L1:
        ' The last line read is appended to the error context.
        ErrorProc("frmReg_LoadRegistryToFG" + vString)
        Resume L0
    End Function


    ''' <summary>
    ''' First the whole BK3, BK35 and BKSendBHQ application sections are removed from the VB
    ''' settings store. Then each line, read as app,section,key,value, deletes that key and saves
    ''' the value. Only the fourth field is stored, and anything after it is ignored.
    ''' </summary>
    Public Function LoadRegistry(pvFileName As String) As Boolean
        On Error GoTo L1
        Dim sStrArr() As String
        Dim bReturn As Boolean = False
        Dim sMsg As String = ""
        Dim oBuffer As System.IO.StreamReader
        Dim vString

        If FileExists(pvFileName) = False Then
            sMsg = "File Not Found:" & pvFileName
            MsgBox(sMsg)
        Else

            oBuffer = New System.IO.StreamReader(pvFileName, System.Text.Encoding.Default)

            On Error Resume Next
            ' DeleteSetting raises when a section is absent, so those errors are ignored.
            DeleteSetting("BK3")
            DeleteSetting("BK35")
            DeleteSetting("BKSendBHQ")
            On Error GoTo L1
            While oBuffer.EndOfStream = False
                vString = oBuffer.ReadLine()
                sStrArr = Split(vString, ",")
                On Error Resume Next
                ' On a line with fewer than three fields, the index error here is ignored. The
                ' line is then logged rather than saved, and an empty line is logged the same way.
                DeleteSetting(sStrArr(0) & "", sStrArr(1) & "", sStrArr(2))
                On Error GoTo L1
                If sStrArr.Length > 3 Then
                    SaveSetting(sStrArr(0) & "", sStrArr(1) & "", sStrArr(2) & "", sStrArr(3) & "")
                Else
                    WriteLog("RegLine Error:" & vString)
                End If

            End While

            bReturn = True
        End If
L0:
        On Error Resume Next
        oBuffer.Close()
        Return bReturn
L1:
        ErrorProc("bmRegistry_LoadRegistry" & vString)
        Resume L0
    End Function

    Private Sub fgList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles fgList.DoubleClick
        Dim sFileName As String
        On Error GoTo L1
        ' Opens the current DD list file in the text viewer, using the folder now in txtDir.
        sFileName = txtDir.Text + "\" + fgList.get_TextMatrix(fgList.Row, 0)
        OpenTxtFile(sFileName)
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("fgList_DoubleClick")
        Resume L0
    End Sub

    ''' <summary>
    ''' Same walk and prompt as the DD loader, but for fgList1 with the InvD folder. The 8
    ''' characters after "InvD" must form a valid date once separators are added, or the row is
    ''' marked as a bad name. There is no ClearTxnData call and no LOG folder check.
    ''' </summary>
    Private Sub cmdLoadInvD_Click(sender As Object, e As EventArgs) Handles cmdLoadInvD.Click
        Dim iRow As Integer
        Dim sFile As String
        Dim sPCFile As String
        Dim sDate As String
        Dim iValue As Integer
        Dim sMsg As String
        Dim sDir As String
        Dim vMsg As String
        On Error GoTo L1
        lblMsg.Text = ""
        sDir = txtDirInvD.Text
        If sDir = "" Then
            vMsg = _T("請先選擇目錄", "")
            DisplblMsg(lblMsg, vMsg, 0)
            GoTo L0
        End If
        If fgList1.Rows <= 1 Then
            vMsg = _T("目錄下沒有資料檔", "")
            DisplblMsg(lblMsg, vMsg, 0)
            GoTo L0
        End If

        Me.Cursor = Cursors.WaitCursor
        cmdLoadInvD.Visible = False
        DoEvents()
        For iRow = 1 To fgList1.Rows - 1
            If chkSelectFile1.Checked Then
                If fgList1.IsSelected(iRow) = False Then
                    Continue For
                End If
            End If
            sFile = fgList1.Item(iRow, 0)
            sDate = Mid(sFile, 5, 8)
            sDate = DateAddSep(sDate)

            vMsg = sFile + _T("轉入", "")
            DisplblMsg(lblMsg, vMsg, 0)
            DoEvents()
            sPCFile = sDir & "\" & sFile
            sMsg = ""
            If FileExists(sPCFile) = False Then
                sMsg = _T("檔案不存在", "")
            ElseIf IsDate(sDate) = False Then
                sMsg = _T("檔案名稱格式不對", "")
            Else

                iValue = 0
                If bmBK3.LoadBK3InvEFile(sPCFile, iValue) = False Then
                    sMsg = _T("轉入失敗", "")
                End If
            End If
            If sMsg = "" Then
                fgList1.Item(iRow, 1) = _T("轉入OK", "")
            Else
                fgList1.Item(iRow, 1) = sMsg
                vMsg = _T("是否要繼續作業", "")
                If frmSure.ShowMsg(vMsg, App.Title, True) = False Then
                    Exit For
                End If
            End If
        Next
L0:
        On Error Resume Next
        Me.Cursor = Cursors.Default
        cmdLoadInvD.Visible = True
        DoEvents()
        Exit Sub
L1:
        ErrorProc("fmAP011_cmdLoadDDfiles_Click")
        Resume L0
    End Sub

    ''' <summary>
    ''' Picking a folder here sets the InvD folder and relists InvD*.TXT files; Cancel changes
    ''' nothing.
    ''' </summary>
    Private Sub cmdSelectDir1_Click(sender As Object, e As EventArgs) Handles cmdSelectDir1.Click
        On Error GoTo L1
        If FolderBrowserDialog1.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
            Dim vDir As String
            vDir = FolderBrowserDialog1.SelectedPath
            txtDirInvD.Text = vDir
            ListFileInDir(vDir, "InvD*.TXT", fgList1, "")
        End If
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("cmdSelectDir1_Click")
        Resume L0
    End Sub

    Private Sub fgList_Click(sender As Object, e As EventArgs) Handles fgList.Click
    End Sub

    Private Sub fgList1_Click(sender As Object, e As EventArgs) Handles fgList1.Click

    End Sub

    Private Sub fgList1_DoubleClick(sender As Object, e As EventArgs) Handles fgList1.DoubleClick
        Dim sFileName As String
        On Error GoTo L1
        ' Opens the current InvD list file from the folder in txtDirInvD.
        sFileName = txtDirInvD.Text + "\" + fgList1.get_TextMatrix(fgList1.Row, 0)
        OpenTxtFile(sFileName)
L0:
        On Error Resume Next
        Exit Sub
L1:
        ErrorProc("fgList1_DoubleClick")
        Resume L0
    End Sub
End Class
