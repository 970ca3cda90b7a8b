''' <summary>
''' Shared helpers for messages, logging, null-tolerant string pieces, SQL quoting, date and path
''' formatting, opening an ADO connection and deleting one business day's orders. ErrorProc reads
''' the current Err state, writes it as one line to gERRFile through WriteLog, then shows it through
''' frmSure, so it must run inside an error handler before the error is cleared. WriteLog falls back
''' to gLOGFile and swallows its own failures. QuotStr and UnQuot reverse each other for non-empty
''' text: it's becomes 'it''s' and back. ConnectADO reports failure through the shared vMsg instead
''' of raising, and ClearTxnData removes ORDERI rows before their ORDERH headers, since the first
''' delete finds them through those headers.
''' </summary>
Public Module modCommon
    Public Sub DoEvents()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' 多國語言轉換 (只有一種語言, 原文傳回)
    ''' </summary>
    Public Function _T(ByVal psText As String, ByVal psKey As String) As String
        Return psText
    End Function

    Public Sub ErrorProc(ByVal psProc As String)
        Dim sMsg As String = psProc & vbCrLf & "Error " & Err.Number & ": " & Err.Description
        WriteLog(Replace(sMsg, vbCrLf, " "), gERRFile)
        frmSure.ShowMsg(sMsg, App.Title, False)
    End Sub

    Public Sub WriteLog(ByVal psMsg As String, Optional ByVal psFile As String = "")
        On Error Resume Next
        If psFile = "" Then psFile = gLOGFile
        File.AppendAllText(psFile, Format(Now, "yyyy-MM-dd HH:mm:ss") & " " & psMsg & vbCrLf, Text.Encoding.Default)
    End Sub

    ''' <summary>
    ''' 立即在 Label 上顯示訊息 (piType 0 = 一般)
    ''' </summary>
    Public Sub DisplblMsg(ByVal pLabel As Label, ByVal psMsg As String, ByVal piType As Integer)
        pLabel.Text = psMsg
        pLabel.Refresh()
    End Sub

    Public Function FileExists(ByVal psFile As String) As Boolean
        Return File.Exists(psFile)
    End Function

    Public Function DirExists(ByVal psDir As String) As Boolean
        Return Directory.Exists(psDir)
    End Function

    Public Function LeftFS(ByVal psStr As String, ByVal piLen As Integer) As String
        Return Left(psStr & "", piLen)
    End Function

    Public Function RightFS(ByVal psStr As String, ByVal piLen As Integer) As String
        Return Right(psStr & "", piLen)
    End Function

    Public Function ValFS(ByVal psStr As String) As Double
        Return Val(psStr & "")
    End Function

    ''' <summary>
    ''' SQL 字串常數: 加單引號, 內含單引號加倍 (pbNull = True 時空字串傳回 NULL)
    ''' </summary>
    Public Function QuotStr(ByVal psStr As String, ByVal pbNull As Boolean) As String
        If pbNull And psStr & "" = "" Then Return "NULL"
        Return "'" & Replace(psStr & "", "'", "''") & "'"
    End Function

    ''' <summary>
    ''' 去掉一對單引號, 內含單引號還原
    ''' </summary>
    Public Function UnQuot(ByVal psStr As String) As String
        If Len(psStr) >= 2 And LeftFS(psStr, 1) = "'" And RightFS(psStr, 1) = "'" Then
            Return Replace(Mid(psStr, 2, Len(psStr) - 2), "''", "'")
        End If
        Return psStr
    End Function

    Public Sub Pause(ByVal pdSeconds As Double)
        Dim dEnd As Date = Now.AddSeconds(pdSeconds)
        Do While Now < dEnd
            DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' "20131216" => "2013/12/16" (gDateSep)
    ''' </summary>
    Public Function DateAddSep(ByVal psDate As String) As String
        Return Left(psDate, 4) & gDateSep & Mid(psDate, 5, 2) & gDateSep & Mid(psDate, 7, 2)
    End Function

    Public Function AddBackslash(ByVal psDir As String, ByVal psSep As String) As String
        If RightFS(psDir, 1) = psSep Then Return psDir
        Return psDir & psSep
    End Function

    Public Function GetFileNameNoExt(ByVal psFile As String) As String
        Return Path.GetFileNameWithoutExtension(psFile)
    End Function

    Public Function IDMsg(ByVal psKey As String, ByVal p1 As String, ByVal p2 As String, ByVal p3 As String) As String
        Select Case psKey
            Case "Connect_IDMENU_Fail"
                Return _T("無法連接 IDMENU 資料庫", "")
        End Select
        Return psKey
    End Function

    ''' <summary>
    ''' 開啟新的 ADODB.Connection, 失敗時原因放在 vMsg
    ''' </summary>
    Public Function ConnectADO(ByVal psCntStr As String, ByRef pConn As ADODB.Connection, ByVal piTimeout As Integer) As Boolean
        On Error GoTo L1
        pConn = New ADODB.Connection
        pConn.ConnectionTimeout = piTimeout
        pConn.Open(psCntStr)
        Return True
L1:
        vMsg = Err.Description
        Return False
    End Function

    Public Sub initCaption(ByVal pForm As Form, ByVal pbVersion As Boolean)
        pForm.Text = App.Title & IIf(pbVersion, " " & App.Version, "")
    End Sub

    ''' <summary>
    ''' 清除表單上所有 TextBox
    ''' </summary>
    Public Sub ClearForm(ByVal pControl As Control)
        For Each oCtl As Control In pControl.Controls
            If TypeOf oCtl Is TextBox Then oCtl.Text = ""
            ClearForm(oCtl)
        Next
    End Sub

    Public Sub OpenTxtFile(ByVal psFile As String)
        frmSure.ShowMsg(File.ReadAllText(psFile, Text.Encoding.Default), psFile, False)
    End Sub

    ''' <summary>
    ''' 刪除該營業日的交易資料 (ORDERI, ORDERH)
    ''' </summary>
    Public Sub ClearTxnData(ByVal psDate As String)
        goFC.ExecuteParams("DELETE FROM ORDERI WHERE OrderPID IN (SELECT OrderPID FROM ORDERH WHERE OPDate = ?)", psDate)
        goFC.ExecuteParams("DELETE FROM ORDERH WHERE OPDate = ?", psDate)
    End Sub
End Module
