''' <summary>
''' frmAP011's tasks, through the program's own start code and form, against the tests' own
''' databases; then the rules and error paths those tasks rest on.
''' </summary>
Public Class frmAP011Tests
    ''' <summary>
    ''' Builds a fresh temporary folder holding a customer file, one day's order file, a DDMENU file
    ''' and an invoice file; the tests below look for these names in the grids and for their rows in
    ''' the tables.
    ''' </summary>
    Private Shared Function DDDir() As String
        Dim sDir As String = NewDir()
        ' The doubled quote in 'O''Brien' must come back as O'Brien in CUST, and 王小明 must arrive
        ' unchanged.
        WriteFile(sDir, "DDCD0001.TXT", "CustNo,CustName", "'C001','王小明'", "'C002','O''Brien'")
        ' Each TABLECSV line opens a section for the named table, followed by its column names and
        ' then its rows. The comma inside '咖啡, 大杯' stays in one value, and item 2's empty last
        ' field must end up NULL, which the ORDERI check shows as '-'.
        WriteFile(sDir, "DD20131216.TXT", "TABLECSV,ORDERH", "OrderPID,OPDate", "'P001',#2013/12/16#",
                  "TABLECSV,ORDERI", "OrderPID,ItemNo,ItemName", "'P001',1,'咖啡, 大杯'", "'P001',2,", "TABLECSV,DELETE")
        ' DDMENU.TXT starts with DD as well, yet none of the DD lists asserted below show it.
        WriteFile(sDir, "DDMENU.TXT", "x")
        WriteFile(sDir, "InvD20131216.TXT", "TABLECSV,INVD", "InvNo,InvDate", "'AB001',#2013/12/16#", "TABLECSV,DELETE")
        Return sDir
    End Function

    ''' <summary>
    ''' Runs as WithForm's set-up, after InitApp and before frmAP011 is created, so the form reads
    ''' this folder at start. An empty psDir leaves xxPARAM with no BakPath row at all.
    ''' </summary>
    Private Shared Sub SetBakPath(ByVal psDir As String)
        Exec("DELETE FROM xxPARAM")
        If psDir <> "" Then goFC.ExecuteParams("INSERT INTO xxPARAM (ParamID, ParamValue) VALUES ('BakPath', ?)", psDir)
    End Sub

    ''' <summary>
    ''' The order of files in a grid is not fixed by these tests, so lists are compared sorted by
    ''' code point. For example, DDCD0001.TXT=;DD20131216.TXT= becomes DD20131216.TXT=;DDCD0001.TXT=
    ''' because '2' sorts before 'C', and an empty item sorts first.
    ''' </summary>
    Private Shared Function Sorted(ByVal psList As String) As String
        Dim sItems() As String = Split(psList, ";")
        Array.Sort(sItems, StringComparer.Ordinal)
        Return Join(sItems, ";")
    End Function

    <Fact>
    Public Sub Start_OpensTabsAndListsTheBakPathFolder()
        Dim sDir As String = DDDir()
        WithForm(
            Sub(frm)
                Dim sTabs As New List(Of String)
                For Each oPage As TabPage In frm.tabMain.TabPages
                    sTabs.Add(oPage.Text)
                Next
                Assert.Equal("交易資料DD檔;還原電子發票InvD檔;還原訂單檔;系統復原", Join(sTabs.ToArray(), ";"))
                Assert.Equal(sDir, frm.txtDir.Text)
                ' The start listing comes from BakPath and leaves DDMENU.TXT out.
                Assert.Equal("DD20131216.TXT=;DDCD0001.TXT=", Sorted(GridText(frm.fgList)))
                Assert.Equal("資料檔名", frm.fgList.get_TextMatrix(0, 0))
                Assert.Equal("InvD20131216.TXT=", GridText(frm.fgList1))
                ' fg3 already has 24 rows before any folder is chosen for it, with REG_SERVER on
                ' row 23.
                Assert.Equal(24, frm.fg3.Rows)
                Assert.Equal("REG_SERVER", frm.fg3.get_TextMatrix(23, 1))
                Assert.Equal(Format(Now, gCalendar), frm.lblDate.Text)
            End Sub, Sub() SetBakPath(sDir))
        ' Without BakPath (and no C:\BK35\DAT) the program's own folder is listed.
        WithForm(Sub(frm) Assert.Equal(App.Path, frm.txtDir.Text), Sub() SetBakPath(""))
    End Sub

    <Fact>
    Public Sub Start_ASecondCopyEndsAtOnce()
        Dim oInfo As New ProcessStartInfo(Path.Combine(App.Path, "AP011"), "AP011.exe") With {.WorkingDirectory = App.Path, .UseShellExecute = False}
        Dim oFirst As Process = Process.Start(oInfo)
        Try
            ' The pause lets the first copy be running before the second starts. The second copy
            ' must then end on its own within five seconds while the first stays up.
            Threading.Thread.Sleep(3000)
            Dim oSecond As Process = Process.Start(oInfo)
            Assert.True(oSecond.WaitForExit(5000))
            Assert.False(oFirst.HasExited)
        Finally
            ' Kill sits in Finally so that the first copy is stopped even when an assertion fails.
            oFirst.Kill()
        End Try
    End Sub

    <Fact>
    Public Sub ChooseFolder_ListsEachTabsFilesAndMarksTheRestoreFiles()
        Dim sDir As String = DDDir()
        ' These files must appear only in the PO list and the restore list, never in the DD list.
        WriteFile(sDir, "PO1001_S01.TXT", "x")
        WriteFile(sDir, "TBLAREA.TXT", "x")
        ' Restore row 21 looks for this file inside the IDMENU subfolder.
        Directory.CreateDirectory(Path.Combine(sDir, "IDMENU"))
        WriteFile(Path.Combine(sDir, "IDMENU"), "ID_USER.TXT", "x")
        ' BakPath points at a fresh empty folder, so every list asserted here comes from the
        ' folder picked through the buttons.
        WithForm(
            Sub(frm)
                ChooseDir(frm, frm.cmdSelectDir, sDir)
                Assert.Equal(sDir, frm.txtDir.Text)
                Assert.Equal("DD20131216.TXT=;DDCD0001.TXT=", Sorted(GridText(frm.fgList)))
                ChooseDir(frm, frm.cmdSelectDir1, sDir)
                Assert.Equal("InvD20131216.TXT=", GridText(frm.fgList1))
                ChooseDir(frm, frm.cmdSelectDir2, sDir)
                Assert.Equal("PO1001_S01.TXT=", GridText(frm.fgList2))
                ChooseDir(frm, frm.cmdSelectDir3, sDir)
                ' Column 2 of fg3 marks a restore file V when it is found and - when it is
                ' missing; row 2's file is not in the folder.
                Assert.Equal("V", frm.fg3.get_TextMatrix(1, 2))
                Assert.Equal("TBLAREA.TXT", frm.fg3.get_TextMatrix(1, 3))
                Assert.Equal("-", frm.fg3.get_TextMatrix(2, 2))
                Assert.Equal("IDMENU\ID_USER.TXT", frm.fg3.get_TextMatrix(21, 3))
            End Sub, Sub() SetBakPath(NewDir()))
    End Sub

    <Fact>
    Public Sub LoadDDFiles_LoadsCustomersAndReplacesThatDaysOrders()
        Dim sDir As String = DDDir()
        WithForm(
            Sub(frm)
                ' This is the old data the load must change: customer C001 under another name, and
                ' one order with one item on each of 2013-12-16 and 2013-12-17.
                Exec("DELETE FROM CUST; DELETE FROM ORDERI; DELETE FROM ORDERH")
                Exec("INSERT INTO CUST VALUES ('C001', 'old')")
                Exec("INSERT INTO ORDERH VALUES ('P000', '2013-12-16'), ('P999', '2013-12-17')")
                Exec("INSERT INTO ORDERI VALUES ('P000', 1, 'old'), ('P999', 1, 'kept')")
                ShowPage(frm, frm.cmdLoadDDfiles)
                ' Both runs must leave the same rows, so loading the same files again neither
                ' duplicates rows nor stops.
                For I As Integer = 1 To 2
                    Click(frm.cmdLoadDDfiles)
                    Assert.Equal("DD20131216.TXT=轉入OK;DDCD0001.TXT=轉入OK", Sorted(GridText(frm.fgList)))
                    Assert.Equal("C001|王小明;C002|O'Brien", Rows("SELECT CustNo || '|' || CustName FROM CUST ORDER BY 1"))
                    ' P000, on the file's day, is gone and P001 takes its place; P999, on another
                    ' day, stays along with its item.
                    Assert.Equal("P001|2013-12-16;P999|2013-12-17", Rows("SELECT OrderPID || '|' || OPDate FROM ORDERH ORDER BY 1"))
                    Assert.Equal("P001|1|咖啡, 大杯;P001|2|-;P999|1|kept", Rows("SELECT OrderPID || '|' || ItemNo || '|' || coalesce(ItemName, '-') FROM ORDERI ORDER BY OrderPID, ItemNo"))
                Next
                Assert.Empty(Messages)
            End Sub, Sub() SetBakPath(sDir))
    End Sub

    <Fact>
    Public Sub LoadDDFiles_SaysWhatIsMissingAndAsksAfterAFailure()
        Dim sDir As String = NewDir()
        ' This is the LOG folder beside the program's folder, and moving it away brings up the
        ' 找不到備份目錄 message.
        Dim sLog As String = App.Path & "\..\LOG"
        WithForm(
            Sub(frm)
                ShowPage(frm, frm.cmdLoadDDfiles)
                Click(frm.cmdLoadDDfiles)
                ' The first three failures are reported only in lblMsg, which is why just two
                ' dialogs are counted at the end.
                Assert.Equal("目錄下沒有資料檔", frm.lblMsg.Text)
                frm.txtDir.Text = ""
                Click(frm.cmdLoadDDfiles)
                Assert.Equal("請先選擇目錄", frm.lblMsg.Text)
                ' Both day files name a table that does not exist, so loading either one fails.
                WriteFile(sDir, "DD20131201.TXT", "TABLECSV,NOSUCHTABLE", "A", "1")
                WriteFile(sDir, "DD20131202.TXT", "TABLECSV,NOSUCHTABLE", "A", "1")
                ChooseDir(frm, frm.cmdSelectDir, sDir)
                Directory.Move(sLog, sLog & ".away")
                Try
                    Click(frm.cmdLoadDDfiles)
                    Assert.StartsWith("找不到備份目錄", frm.lblMsg.Text)
                Finally
                    ' The folder is moved back in Finally so that a failed assertion does not
                    ' leave LOG missing for later tests.
                    Directory.Move(sLog & ".away", sLog)
                End Try
                AnswerOK = False
                Click(frm.cmdLoadDDfiles)
                ' The loader's error, then the question; Cancel stops before the second file.
                Assert.Equal(2, Messages.Count)
                Assert.Contains("nosuchtable", Messages(0))
                Assert.Equal("是否要繼續作業", Messages(1))
                ' Only the file tried first is marked 轉入失敗. The other row stays blank because
                ' Cancel stopped the run, and sorting means the test need not know which file came
                ' first.
                Assert.Equal(";轉入失敗", Sorted(frm.fgList.get_TextMatrix(1, 1) & ";" & frm.fgList.get_TextMatrix(2, 1)))
            End Sub, Sub() SetBakPath(sDir))
    End Sub

    <Fact>
    Public Sub LoadSelectedFile_LoadsOnlyTheClickedRow()
        Dim sDir As String = DDDir()
        WithForm(
            Sub(frm)
                Exec("DELETE FROM CUST; DELETE FROM ORDERI; DELETE FROM ORDERH")
                ShowPage(frm, frm.cmdLoadSelectFile)
                Click(frm.cmdLoadSelectFile)
                Assert.Equal("沒有選擇資料檔", frm.lblMsg.Text)
                ' Rows 1 and 2 hold the two DD files in no fixed order, so iRow is DDCD0001.TXT's
                ' row and 3 - iRow is the other one; with iRow 2, the other is row 1.
                Dim iRow As Integer = IIf(frm.fgList.get_TextMatrix(1, 0) = "DDCD0001.TXT", 1, 2)
                ClickRow(frm.fgList, iRow)
                Click(frm.cmdLoadSelectFile)
                Assert.Equal("轉入OK", frm.fgList.get_TextMatrix(iRow, 1))
                Assert.Equal("", frm.fgList.get_TextMatrix(3 - iRow, 1))
                Assert.Equal("C001|王小明;C002|O'Brien", Rows("SELECT CustNo || '|' || CustName FROM CUST ORDER BY 1"))
                ' The day file was not loaded, so ORDERH stays empty.
                Assert.Equal("", Rows("SELECT OrderPID FROM ORDERH"))
                ' 執行轉檔 with 只載入選取檔案: a plain click selects its row alone, Ctrl+click adds a row.
                Exec("DELETE FROM CUST")
                frm.chkSelectFile.Checked = True
                ' The second plain click replaces the first one's selection, so the next load
                ' takes only the customer file.
                ClickRow(frm.fgList, 3 - iRow)
                ClickRow(frm.fgList, iRow)
                Click(frm.cmdLoadDDfiles)
                Assert.Equal("C001|王小明;C002|O'Brien", Rows("SELECT CustNo || '|' || CustName FROM CUST ORDER BY 1"))
                Assert.Equal("", Rows("SELECT OrderPID FROM ORDERH"))
                ' Holding Ctrl keeps the customer row selected and adds the day file, so both rows
                ' are loaded and marked.
                ClickRow(frm.fgList, 3 - iRow, pbCtrl:=True)
                Click(frm.cmdLoadDDfiles)
                Assert.Equal("轉入OK;轉入OK", frm.fgList.get_TextMatrix(1, 1) & ";" & frm.fgList.get_TextMatrix(2, 1))
                Assert.Equal("P001", Rows("SELECT OrderPID FROM ORDERH"))
            End Sub, Sub() SetBakPath(sDir))
    End Sub

    <Fact>
    Public Sub LoadInvD_ReplacesThatDaysInvoicesAndRejectsABadName()
        Dim sDir As String = DDDir()
        ' This name carries no date, and the load must reject it by its name.
        WriteFile(sDir, "InvDbad.TXT", "x")
        WithForm(
            Sub(frm)
                Exec("DELETE FROM INVD")
                ' AB000 falls on the file's day and must be replaced, while ZZ999, a day later,
                ' must stay.
                Exec("INSERT INTO INVD VALUES ('AB000', '2013-12-16'), ('ZZ999', '2013-12-17')")
                ShowPage(frm, frm.cmdLoadInvD)
                Click(frm.cmdLoadInvD)
                Click(frm.cmdLoadInvD)
                Assert.Equal("InvD20131216.TXT=轉入OK;InvDbad.TXT=檔案名稱格式不對", Sorted(GridText(frm.fgList1)))
                Assert.Equal("AB001|2013-12-16;ZZ999|2013-12-17", Rows("SELECT InvNo || '|' || InvDate FROM INVD ORDER BY 1"))
                ' Only the selected file when 只載入選取檔案 is checked.
                frm.chkSelectFile1.Checked = True
                Exec("DELETE FROM INVD")
                ' iRow is InvDbad.TXT's row, so clicking the other row and then iRow leaves only
                ' the bad file selected.
                Dim iRow As Integer = IIf(frm.fgList1.get_TextMatrix(1, 0) = "InvDbad.TXT", 1, 2)
                ClickRow(frm.fgList1, 3 - iRow)
                ClickRow(frm.fgList1, iRow)
                ' Clearing drops the dialogs of the earlier runs, so that only this run's dialogs
                ' are compared.
                Messages.Clear()
                Click(frm.cmdLoadInvD)
                Assert.Equal("", Rows("SELECT InvNo FROM INVD"))
                ' The rejected name alone brings up the question whether to go on, and nothing is
                ' loaded.
                Assert.Equal(New String() {"是否要繼續作業"}, Messages.ToArray())
            End Sub, Sub() SetBakPath(sDir))
    End Sub

    <Fact>
    Public Sub LoadPO_ReplacesThatOrderSkippingRNo()
        Dim sDir As String = NewDir()
        WriteFile(sDir, "PO1001_S01.TXT", "TABLECSV,PO_H", "RNo,OrderNo,StoreID", "5,'1001','S01'",
                  "TABLECSV,PO_I", "OrderNo,RNo,ItemName", "'1001',7,'牛奶'", "'1001',8,'麵包'", "TABLECSV,DELETE")
        WithForm(
            Sub(frm)
                Exec("DELETE FROM PO_I; DELETE FROM PO_H")
                ' Order 1001 exists with an old store and item that the load must replace, while
                ' order 1002 must stay.
                Exec("INSERT INTO PO_H (OrderNo, StoreID) VALUES ('1001', 'old'), ('1002', 'S02')")
                Exec("INSERT INTO PO_I (OrderNo, ItemName) VALUES ('1001', 'old')")
                ChooseDir(frm, frm.cmdSelectDir2, sDir)
                Click(frm.cmdLoadPOfiles)
                Click(frm.cmdLoadPOfiles)
                Assert.Equal("PO1001_S01.TXT=轉入OK", GridText(frm.fgList2))
                Assert.Equal("1001|S01;1002|S02", Rows("SELECT OrderNo || '|' || StoreID FROM PO_H ORDER BY 1"))
                ' Ordering by RNo must give the file's item order, 牛奶 before 麵包.
                Assert.Equal("1001|牛奶;1001|麵包", Rows("SELECT OrderNo || '|' || ItemName FROM PO_I ORDER BY RNo"))
                Assert.Empty(Messages)
            End Sub, Sub() SetBakPath(sDir))
    End Sub

    <Fact>
    Public Sub Restore_ReloadsTablesIniIdmenuAndRegistry()
        Dim sDir As String = NewDir()
        Dim sINI As String = App.Path & "\..\DAT\IDPARAM.INI"
        Dim sIniText As String = File.ReadAllText(sINI)
        ' Each quoted value must load as one value, with its doubled quote undone and its comma
        ' kept.
        WriteFile(sDir, "TBLAREA.TXT", "ID,Name", "'A1','一樓'", "'A2','O''Brien, Jr'")
        ' The check expects M1|| rather than a missing row, so M1's empty CtrlFlag must be stored
        ' as an empty string. A NULL would make the joined text NULL, and string_agg would leave
        ' that row out.
        WriteFile(sDir, "MENUITEM.TXT", "ID,Name,CtrlFlag", "'M1','咖啡',", "'M2','茶','X'")
        ' These two rows differ only in the case of BakPath. After the restore only the lower-case
        ' row is found, and no BakPath row remains, not even the one SetBakPath wrote.
        WriteFile(sDir, "xxPARAM.TXT", "ParamID,ParamName,ParamValue,Remark", "'BakPath','備份目錄','D:\BAK',''", "'bakpath','備份目錄','E:\BAK',''", "'Other','其他','1',")
        ' The INI copy gets a marker line so that its rewrite of IDPARAM.INI can be told apart
        ' from the original. The original text is written back in Finally because each test's
        ' InitApp reads that file.
        File.WriteAllText(Path.Combine(sDir, "BKINI.TXT"), sIniText & "# restored" & vbLf)
        ' The fields are application, section, key and value, and the value is read back later
        ' with GetSetting.
        WriteFile(sDir, "REG_SERVER.TXT", "AP011TEST,Setting,Key1,Value1")
        Directory.CreateDirectory(Path.Combine(sDir, "IDMENU"))
        WriteFile(Path.Combine(sDir, "IDMENU"), "ID_USER.TXT", "ID,Name", "'U1','店長'")
        Dim oIDMENU As FitsConnection = Nothing
        Try
            WithForm(
                Sub(frm)
                    Exec("DELETE FROM TBLAREA; DELETE FROM ORDERI; DELETE FROM ORDERH")
                    Exec("INSERT INTO TBLAREA VALUES ('A9', 'old'); INSERT INTO ORDERH VALUES ('P1', NULL)")
                    ChooseDir(frm, frm.cmdSelectDir3, sDir)
                    ' Unclosed orders: the program asks first; Cancel restores nothing.
                    AnswerOK = False
                    Click(frm.cmdRestoreBK35SD)
                    Assert.StartsWith("還有未結帳資料", Messages(0))
                    Assert.Equal("A9", Rows("SELECT ID FROM TBLAREA"))
                    ' A wrong IDMENU connection string is named.
                    Dim sIDMENU As String = gIDMENUCNTSTR
                    ' Port 1 on localhost makes the IDMENU connection fail. Messages(0) is the
                    ' unclosed-data question, answered OK this time, and the failure comes second.
                    gIDMENUCNTSTR = "Host=localhost;Port=1;Database=x;Username=x;Password=x"
                    AnswerOK = True
                    Messages.Clear()
                    Click(frm.cmdRestoreBK35SD)
                    Assert.StartsWith("無法連接 IDMENU 資料庫", Messages(1))
                    gIDMENUCNTSTR = sIDMENU
                    Messages.Clear()
                    Click(frm.cmdRestoreBK35SD)
                    Assert.Single(Messages)
                    ' Row 1 reports the two TBLAREA rows as loaded; row 2's file is missing, which
                    ' shows as -> and 檔案不存在.
                    Assert.Equal("OK|載入筆數:2", frm.fg3.get_TextMatrix(1, 2) & "|" & frm.fg3.get_TextMatrix(1, 3))
                    Assert.Equal("->|檔案不存在", frm.fg3.get_TextMatrix(2, 2) & "|" & frm.fg3.get_TextMatrix(2, 3))
                    Assert.Equal("A1|一樓;A2|O'Brien, Jr", Rows("SELECT ID || '|' || Name FROM TBLAREA ORDER BY 1"))
                    Assert.Equal("M1||;M2||X", Rows("SELECT ID || '||' || CtrlFlag FROM MENUITEM ORDER BY 1"))
                    Assert.Equal("Other|1;bakpath|E:\BAK", Rows("SELECT ParamID || '|' || ParamValue FROM xxPARAM ORDER BY 1"))
                    Assert.Equal("OK", frm.fg3.get_TextMatrix(14, 2))
                    ' IDPARAM.INI now holds BKINI.TXT's text, marker included.
                    Assert.Equal(sIniText & "# restored" & vbLf, File.ReadAllText(sINI))
                    Assert.Equal("OK|載入筆數:1", frm.fg3.get_TextMatrix(21, 2) & "|" & frm.fg3.get_TextMatrix(21, 3))
                    Dim oConn As ADODB.Connection = Nothing
                    ' The test opens a connection of its own to the IDMENU database, because Rows
                    ' otherwise queries goFC.
                    ConnectADO(gIDMENUCNTSTR, oConn, 10)
                    oIDMENU = New FitsConnection(oConn, "IDMENU")
                    Assert.Equal("U1|店長", Rows("SELECT ID || '|' || Name FROM ID_USER", oIDMENU))
                    Assert.Equal("->|復原Registry成功", frm.fg3.get_TextMatrix(23, 2) & "|" & frm.fg3.get_TextMatrix(23, 3))
                    Assert.Equal("Value1", GetSetting("AP011TEST", "Setting", "Key1"))
                End Sub, Sub() SetBakPath(NewDir()))
        Finally
            File.WriteAllText(sINI, sIniText)
        End Try
    End Sub

    <Fact>
    Public Sub DoubleClickFile_ShowsItsText()
        Dim sDir As String = DDDir()
        WithForm(
            Sub(frm)
                ' iRow is DDCD0001.TXT's row, since the order of the two files is not fixed.
                Dim iRow As Integer = IIf(frm.fgList.get_TextMatrix(1, 0) = "DDCD0001.TXT", 1, 2)
                ClickRow(frm.fgList, iRow, 2)
                ' The dialog shows the file's lines as written, quotes included, each one ended by
                ' CR LF.
                Assert.Equal("CustNo,CustName" & vbCrLf & "'C001','王小明'" & vbCrLf & "'C002','O''Brien'" & vbCrLf, Messages(0))
                ' fgList1 sits on another tab, which is brought to the front before the click.
                ShowPage(frm, frm.fgList1)
                ClickRow(frm.fgList1, 1, 2)
                Assert.StartsWith("TABLECSV,INVD", Messages(1))
            End Sub, Sub() SetBakPath(sDir))
    End Sub

    <Fact>
    Public Sub DoubleClickDateAndUser_ShowTheLogs()
        WithForm(
            Sub(frm)
                ' With no error log present, the lblMode double-click must report the missing file
                ' in lblMsg.
                If File.Exists(gERRFile) Then File.Delete(gERRFile)
                DoubleClick(frm.lblDate)
                Assert.Contains("AP011: U.220109", Messages(0))
                DoubleClick(frm.lblMode)
                Assert.Equal("沒找到檔案:" & gERRFile, frm.lblMsg.Text)
                ' ErrorProc puts the procedure's name into the log that lblMode shows; that log is
                ' the third message recorded.
                ErrorProc("TestProc")
                DoubleClick(frm.lblMode)
                Assert.Contains("TestProc", Messages(2))
            End Sub, Sub() SetBakPath(NewDir()))
    End Sub
End Class
