''' <summary>
''' 訊息視窗: 顯示訊息 (可捲動), pbAsk = True 時可選擇取消
''' </summary>
Public Class frmSure
    Public Function ShowMsg(ByVal psMsg As String, ByVal psTitle As String, ByVal pbAsk As Boolean) As Boolean
        Me.Text = IIf(psTitle = "", App.Title, psTitle)
        ' Lone LF and CRLF both end up as CRLF, so the TextBox breaks every line.
        txtMsg.Text = Replace(Replace(psMsg, vbCrLf, vbLf), vbLf, vbCrLf)
        txtMsg.Select(0, 0)
        cmdCancel.Visible = pbAsk
        Return Me.ShowDialog() = DialogResult.OK
    End Function
End Class
