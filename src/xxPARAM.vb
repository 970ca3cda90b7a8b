''' <summary>
''' xxPARAM 參數檔的一筆資料
''' </summary>
Public Class xxPARAM
    ''' <summary>
    ''' Key for Update only; AddNew leaves it out of the insert.
    ''' </summary>
    Public RNo As Integer
    Public ParamID As String
    Public ParamName As String
    Public ParamValue As String
    Public Remark As String

    Public Function AddNew(ByVal pFC As FitsConnection) As Boolean
        On Error GoTo L1
        pFC.ExecuteParams("INSERT INTO xxPARAM (ParamID, ParamName, ParamValue, Remark) VALUES (?, ?, ?, ?)", ParamID, ParamName, ParamValue, Remark)
        Return True
L1:
        ErrorProc("xxPARAM.AddNew " & ParamID)
        Return False
    End Function

    Public Function Update(ByVal pFC As FitsConnection) As Boolean
        On Error GoTo L1
        ' Rows are matched by RNo, so ParamID can be renamed; if no row has that RNo, nothing
        ' changes and True is still returned.
        pFC.ExecuteParams("UPDATE xxPARAM SET ParamID = ?, ParamName = ?, ParamValue = ?, Remark = ? WHERE RNo = ?", ParamID, ParamName, ParamValue, Remark, RNo)
        Return True
L1:
        ErrorProc("xxPARAM.Update " & ParamID)
        Return False
    End Function
End Class
