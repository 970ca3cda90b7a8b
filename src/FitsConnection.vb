''' <summary>
''' 資料庫連線 (ADODB.Connection): 執行 SQL, 讀參數, 載入備份文字檔.
''' 資料庫錯誤不在此處理, 交給呼叫者 (On Error)
''' </summary>
Public Class FitsConnection
    ''' <summary>
    ''' Connection supplied by the caller; every statement of this class runs on it, and nothing
    ''' here opens or closes it.
    ''' </summary>
    Private mConn As ADODB.Connection
    Public SQL As String = ""

    Public Sub New(ByVal pConn As ADODB.Connection, ByVal psName As String)
        mConn = pConn
    End Sub

    ''' <summary>
    ''' 執行 SQL (psSQL = "" 時執行 .SQL), piAffected 傳回異動筆數
    ''' </summary>
    Public Function Execute(ByVal psSQL As String, ByRef piAffected As Integer) As FitsRS
        Dim vAffected As Object = 0
        If psSQL = "" Then psSQL = SQL
        ' The connection fills vAffected with the affected-row count by reference, and that count
        ' is then copied to piAffected.
        Dim oRS As FitsRS = New FitsRS(mConn.Execute(psSQL, vAffected))
        piAffected = vAffected
        Return oRS
    End Function

    ''' <summary>
    ''' 執行含 ? 參數的 SQL, 參數依序代入
    ''' </summary>
    Public Function ExecuteParams(ByVal psSQL As String, ByVal ParamArray pValues() As Object) As FitsRS
        Dim vAffected As Object = 0
        Dim oCmd As New ADODB.Command
        oCmd.ActiveConnection = mConn
        oCmd.CommandText = psSQL
        ' pValues goes as one array, so its items fill the ? marks left to right; vAffected is
        ' filled but not passed back.
        Return New FitsRS(oCmd.Execute(vAffected, pValues))
    End Function

    ''' <summary>
    ''' 讀取 xxPARAM 的參數值 (ParamID 不分大小寫), 找到傳回 True
    ''' </summary>
    Public Function GetParamValue(ByVal psParamID As String, ByRef pvValue As String) As Boolean
        ' Upper-casing both sides lets a ParamID stored in any case match; with several matches
        ' the first returned row wins.
        Dim oRS As FitsRS = ExecuteParams("SELECT ParamValue FROM xxPARAM WHERE upper(ParamID) = upper(?)", psParamID)
        If oRS.EOF Then Return False
        ' Concatenating "" gives an empty string for a NULL value.
        pvValue = oRS("ParamValue") & ""
        Return True
    End Function

    Public Function TableExists(ByVal psTable As String) As Boolean
        ' Searches the current schema only, so a table of that name in another schema gives False.
        Return Not ExecuteParams("SELECT table_name FROM information_schema.tables WHERE lower(table_name) = lower(?) AND table_schema = current_schema()", psTable).EOF
    End Function

    ''' <summary>
    ''' 載入備份文字檔: 第一行欄位名稱, 之後每行一筆 ('文字', 數字, #日期#, 空白 = NULL)
    ''' piRecCount 傳回新增筆數, piLineCount 傳回讀取行數
    ''' </summary>
    Public Function LoadText(ByVal psFile As String, ByVal psTable As String, ByRef piRecCount As Integer, ByRef piLineCount As Integer, ByVal pLabel As Label) As Boolean
        On Error GoTo L1
        Dim bReturn As Boolean = False
        Dim oReader As New StreamReader(psFile, Text.Encoding.Default)
        Dim sLine As String
        piRecCount = 0
        ' Starts at 1 for the header read before the loop and rises before each insert, so on
        ' failure it is the failing line's number: header, blank line, data line gives 3.
        piLineCount = 1
        Dim sCols As String = oReader.ReadLine()
        Do While oReader.EndOfStream = False
            sLine = oReader.ReadLine()
            piLineCount = piLineCount + 1
            ' Blank lines still count in piLineCount but add no record.
            If sLine = "" Then Continue Do
            ' No transaction is opened here, so rows inserted before a failure stay in the table
            ' when LoadText returns False.
            InsertText(psTable, sCols, sLine)
            piRecCount = piRecCount + 1
            If pLabel IsNot Nothing Then DisplblMsg(pLabel, psTable & ":" & piRecCount, 0)
        Loop
        bReturn = True
L0:
        ' Close runs on both paths; Resume Next keeps a close error from jumping back to L1.
        On Error Resume Next
        oReader.Close()
        Return bReturn
L1:
        ErrorProc("LoadText " & psTable & _T(",行數=", "") & piLineCount)
        ' Resume L0 clears the error and runs the close with bReturn still False.
        Resume L0
    End Function

    ''' <summary>
    ''' 新增一筆: psCols 為欄位名稱, psLine 為一行以逗號分隔的 SQL 常數
    ''' ('文字' 去引號, #日期# 去 #, 空白或 NULL 為 NULL), 以參數代入;
    ''' '...' 內的逗號屬於該值: 只在其後引號數為偶數的逗號分開
    ''' </summary>
    Public Sub InsertText(ByVal psTable As String, ByVal psCols As String, ByVal psLine As String)
        ' Splits only at commas followed by an even number of quotes: 'a,b',3,#2013/12/16# gives
        ' 'a,b', then 3, then #2013/12/16#.
        Dim sTokens() As String = Text.RegularExpressions.Regex.Split(psLine, ",(?=(?:[^']*'[^']*')*[^']*$)")
        ' There is one value per token, so psCols must name as many columns as the line has
        ' tokens.
        Dim vValues(UBound(sTokens)) As Object
        For I As Integer = 0 To UBound(sTokens)
            If sTokens(I) = "" Or UCase(sTokens(I)) = "NULL" Then
                vValues(I) = DBNull.Value
            ElseIf LeftFS(sTokens(I), 1) = "#" And RightFS(sTokens(I), 1) = "#" Then
                ' A #…# token loses its marks and is passed as a string, so the database converts
                ' the date.
                vValues(I) = Mid(sTokens(I), 2, Len(sTokens(I)) - 2)
            Else
                vValues(I) = UnQuot(sTokens(I))
            End If
        Next
        ' For 3 tokens, Space(3) becomes ",?,?,?" and Mid from 2 drops the first comma, giving
        ' "?,?,?".
        ExecuteParams("INSERT INTO " & psTable & " (" & psCols & ") VALUES (" & Mid(Replace(Space(UBound(sTokens) + 1), " ", ",?"), 2) & ")", vValues)
    End Sub
End Class

''' <summary>
''' 查詢結果 (ADODB.Recordset)
''' </summary>
Public Class FitsRS
    Private mRS As ADODB.Recordset

    Public Sub New(ByVal pRS As ADODB.Recordset)
        mRS = pRS
    End Sub

    ''' <summary>
    ''' FitsRS offers no way to move, so callers see only the first row; EOF True means no row came
    ''' back.
    ''' </summary>
    Public ReadOnly Property EOF() As Boolean
        Get
            Return mRS.EOF
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal psField As String) As Object
        Get
            Return mRS.Fields(psField).Value
        End Get
    End Property
End Class
