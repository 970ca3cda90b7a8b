Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on a UI thread of its own with the program set up by its own start code
''' (InitApp reads ..\DAT\IDPARAM.INI: the tests' databases) and frmAP011 shown; answers the
''' program's dialogs (frmSure, the folder dialog) and keeps the messages they showed.
''' </summary>
Public Module Helpers
    Public Messages As New List(Of String)
    Public AnswerOK As Boolean
    Public ChosenDir As String

    Public Sub WithForm(ByVal body As Action(Of frmAP011), Optional ByVal setUp As Action = Nothing)
        Dim oError As Exception = Nothing
        Dim oThread As New Threading.Thread(
            Sub()
                Try
                    Messages.Clear()
                    AnswerOK = True
                    Assert.True(modMain.InitApp())
                    If setUp IsNot Nothing Then setUp()
                    Dim oTimer As New Timer With {.Interval = 50}
                    AddHandler oTimer.Tick, AddressOf AnswerDialogs
                    oTimer.Start()
                    Dim frm As New frmAP011
                    frm.Show()
                    Application.DoEvents()
                    Try
                        body(frm)
                    Finally
                        oTimer.Stop()
                        frm.Dispose()
                    End Try
                Catch ex As Exception
                    oError = ex
                End Try
            End Sub)
        oThread.SetApartmentState(Threading.ApartmentState.STA)
        oThread.Start()
        oThread.Join()
        If oError IsNot Nothing Then Throw New Exception(oError.Message, oError)
    End Sub

    Private Sub AnswerDialogs(ByVal sender As Object, ByVal e As EventArgs)
        For Each oForm As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not oForm.Visible Or Not oForm.Modal Then Continue For
            If TypeOf oForm Is frmSure Then
                Messages.Add(DirectCast(oForm, frmSure).txtMsg.Text)
                oForm.DialogResult = IIf(AnswerOK, DialogResult.OK, DialogResult.Cancel)
            Else
                oForm.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>
    ''' Clicks a "..." button and picks psDir in the folder dialog.
    ''' </summary>
    Public Sub ChooseDir(ByVal frm As frmAP011, ByVal pButton As Button, ByVal psDir As String)
        frm.FolderBrowserDialog1.SelectedPath = psDir
        ShowPage(frm, pButton)
        pButton.PerformClick()
    End Sub

    ''' <summary>
    ''' Brings the tab holding the control to the front, as a click on its tab does.
    ''' </summary>
    Public Sub ShowPage(ByVal frm As frmAP011, ByVal pControl As Control)
        frm.tabMain.SelectedTab = pControl.Parent
        Application.DoEvents()
    End Sub

    Public Sub Click(ByVal pButton As Button)
        pButton.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' A mouse click (iClicks 2: a double-click) on the middle of a grid row; pbCtrl holds Ctrl
    ''' down meanwhile (in Mono's keyboard state, which Control.ModifierKeys reads).
    ''' </summary>
    Public Sub ClickRow(ByVal pGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal piRow As Integer, Optional ByVal piClicks As Integer = 1, Optional ByVal pbCtrl As Boolean = False)
        Dim iHeight As Integer = pGrid.GetType().GetMethod("GetRowHeight", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pGrid, Nothing)
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 10, piRow * iHeight + iHeight \ 2, 0)
        Dim oKeyboard As Object = GetType(Control).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        Dim bKeys() As Byte = oKeyboard.GetType().GetField("key_state_table", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(oKeyboard)
        bKeys(Keys.ControlKey) = IIf(pbCtrl, &H80, 0)
        Try
            For I As Integer = 1 To piClicks
                e = New MouseEventArgs(MouseButtons.Left, I, e.X, e.Y, 0)
                Raise(pGrid, "OnMouseDown", e)
                Raise(pGrid, "OnMouseUp", e)
                Raise(pGrid, "OnClick", e)
            Next
        Finally
            bKeys(Keys.ControlKey) = 0
        End Try
        If piClicks = 2 Then Raise(pGrid, "OnDoubleClick", e)
        Application.DoEvents()
    End Sub

    Public Sub DoubleClick(ByVal pControl As Control)
        Raise(pControl, "OnDoubleClick", EventArgs.Empty)
        Application.DoEvents()
    End Sub

    Private Sub Raise(ByVal pControl As Control, ByVal psMethod As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(psMethod, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pControl, {e})
    End Sub

    Public Function NewDir() As String
        Dim sDir As String = Path.Combine(Path.GetTempPath(), "ap011test_" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(sDir)
        Return sDir
    End Function

    Public Sub WriteFile(ByVal psDir As String, ByVal psName As String, ByVal ParamArray psLines() As String)
        File.WriteAllLines(Path.Combine(psDir, psName), psLines)
    End Sub

    ''' <summary>
    ''' The rows of a query on BK35, each row's columns joined by "|", rows by ";".
    ''' </summary>
    Public Function Rows(ByVal psSQL As String, Optional ByVal pFC As FitsConnection = Nothing) As String
        Dim oFC As FitsConnection = If(pFC, goFC)
        Dim oRS As FitsRS = oFC.Execute("SELECT string_agg(r, ';') AS a FROM (" & psSQL & ") q(r)", 0)
        Return oRS("a") & ""
    End Function

    Public Sub Exec(ByVal psSQL As String, Optional ByVal pFC As FitsConnection = Nothing)
        Dim oFC As FitsConnection = If(pFC, goFC)
        oFC.Execute(psSQL, 0)
    End Sub

    Public Function GridText(ByVal pGrid As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic) As String
        Dim sRows As New List(Of String)
        For I As Integer = pGrid.FixedRows To pGrid.Rows - 1
            sRows.Add(pGrid.get_TextMatrix(I, 0) & "=" & pGrid.get_TextMatrix(I, 1))
        Next
        Return Join(sRows.ToArray(), ";")
    End Function
End Module
