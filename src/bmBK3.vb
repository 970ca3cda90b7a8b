''' <summary>
''' 載入 TABLECSV 格式的交易資料檔 (DD, InvD):
''' "TABLECSV,表格名稱", 欄位名稱行, 資料行 ... 直到下一個 TABLECSV 行; "TABLECSV,DELETE" 為檔尾
''' </summary>
Public Module bmBK3
    Public Function LoadBK3DDfile(ByVal psFile As String, ByRef piRecCount As Integer) As Boolean
        Return LoadTableCSV(psFile, piRecCount)
    End Function

    ''' <summary>
    ''' 電子發票檔 InvDyyyyMMdd.TXT: 先刪除該日的 INVD, 再載入
    ''' </summary>
    Public Function LoadBK3InvEFile(ByVal psFile As String, ByRef piRecCount As Integer) As Boolean
        On Error GoTo L1
        ' Characters 5 to 12 of the name form the date: InvD20131216.TXT gives 20131216, then
        ' 2013/12/16 when gDateSep is /; deleting first keeps a reload from doubling that day's
        ' rows.
        goFC.ExecuteParams("DELETE FROM INVD WHERE InvDate = ?", DateAddSep(Mid(GetFileNameNoExt(psFile), 5, 8)))
        ' LoadTableCSV reports its own errors and returns False, so L1 here covers only the
        ' delete.
        Return LoadTableCSV(psFile, piRecCount)
L1:
        ErrorProc("bmBK3_LoadBK3InvEFile")
        Return False
    End Function

    Private Function LoadTableCSV(ByVal psFile As String, ByRef piRecCount As Integer) As Boolean
        On Error GoTo L1
        Dim bReturn As Boolean = False
        Dim oReader As New StreamReader(psFile, Text.Encoding.Default)
        Dim sLine As String
        Dim sTable As String = ""
        Dim sCols As String = ""
        piRecCount = 0
        Do While oReader.EndOfStream = False
            sLine = oReader.ReadLine()
            If LeftFS(sLine, 9) = "TABLECSV," Then
                sTable = Mid(sLine, 10)
                ' TABLECSV,DELETE ends the load, and any later lines are ignored.
                If UCase(sTable) = "DELETE" Then Exit Do
                ' The line after each header names the columns.
                sCols = oReader.ReadLine()
            ElseIf sLine <> "" And sCols <> "" Then
                goFC.InsertText(sTable, sCols, sLine)
                piRecCount = piRecCount + 1
            End If
        Loop
        bReturn = True
L0:
        On Error Resume Next
        oReader.Close()
        Return bReturn
L1:
        ErrorProc("bmBK3_LoadTableCSV " & sTable)
        Resume L0
    End Function
End Module
