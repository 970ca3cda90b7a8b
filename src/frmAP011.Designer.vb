<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAP011
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAP011))
        Me.pnlBottom = New System.Windows.Forms.Panel()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.cmdExit = New System.Windows.Forms.Button()
        Me.pnlTop = New System.Windows.Forms.Panel()
        Me.lblDate = New System.Windows.Forms.Label()
        Me.lblProgID = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.tabMain = New C1.Win.C1Command.C1DockingTab()
        Me.pag1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.cmdLoadAppend = New System.Windows.Forms.Button()
        Me.cmdLoadSelectFile = New System.Windows.Forms.Button()
        Me.cmdLoadDDfiles = New System.Windows.Forms.Button()
        Me.chkAutoKill = New System.Windows.Forms.CheckBox()
        Me.chkSelectFile = New System.Windows.Forms.CheckBox()
        Me.chkStoreID = New System.Windows.Forms.CheckBox()
        Me.cmdSelectDir = New System.Windows.Forms.Button()
        Me.txtDir = New System.Windows.Forms.TextBox()
        Me.lblDir = New System.Windows.Forms.Label()
        Me.fgList = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic()
        Me.pag2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.cmdLoadInvD = New System.Windows.Forms.Button()
        Me.chkSelectFile1 = New System.Windows.Forms.CheckBox()
        Me.fgList1 = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic()
        Me.cmdSelectDir1 = New System.Windows.Forms.Button()
        Me.txtDirInvD = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.fgTmp = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic()
        Me.cmdSetItemCode = New System.Windows.Forms.Button()
        Me.cmdUpdNewField = New System.Windows.Forms.Button()
        Me.cmdUpdQty = New System.Windows.Forms.Button()
        Me.pag3 = New C1.Win.C1Command.C1DockingTabPage()
        Me.lbl01 = New System.Windows.Forms.Label()
        Me.cmdEXEC = New System.Windows.Forms.Button()
        Me.cmdPrint = New System.Windows.Forms.Button()
        Me.cmdRestoreTK = New System.Windows.Forms.Button()
        Me.cmdRestoreFits = New System.Windows.Forms.Button()
        Me.cmdViewFile = New System.Windows.Forms.Button()
        Me.cmdSelectFile = New System.Windows.Forms.Button()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.pag4 = New C1.Win.C1Command.C1DockingTabPage()
        Me.cmdLoadPOfiles = New System.Windows.Forms.Button()
        Me.chkSelectFile2 = New System.Windows.Forms.CheckBox()
        Me.fgList2 = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic()
        Me.cmdSelectDir2 = New System.Windows.Forms.Button()
        Me.txtOrderDir = New System.Windows.Forms.TextBox()
        Me.lbltxtOrderDir = New System.Windows.Forms.Label()
        Me.pag5 = New C1.Win.C1Command.C1DockingTabPage()
        Me.cmdRestoreBK35SD = New System.Windows.Forms.Button()
        Me.fg3 = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic()
        Me.cmdSelectDir3 = New System.Windows.Forms.Button()
        Me.txtRestoreDir = New System.Windows.Forms.TextBox()
        Me.lbltxtRestoreDir = New System.Windows.Forms.Label()
        Me.fgReg = New C1.Win.C1FlexGrid.Classic.C1FlexGridClassic()
        Me.cmdRestoreInvE = New System.Windows.Forms.Button()
        Me.C1SizerLight1 = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.pnlBottom.SuspendLayout()
        Me.pnlTop.SuspendLayout()
        Me.pnlMain.SuspendLayout()
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMain.SuspendLayout()
        Me.pag1.SuspendLayout()
        CType(Me.fgList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pag2.SuspendLayout()
        CType(Me.fgList1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgTmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pag3.SuspendLayout()
        Me.pag4.SuspendLayout()
        CType(Me.fgList2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pag5.SuspendLayout()
        CType(Me.fg3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fgReg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.pnlBottom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlBottom.Controls.Add(Me.lblMsg)
        Me.pnlBottom.Controls.Add(Me.lblMode)
        Me.pnlBottom.Controls.Add(Me.cmdExit)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 529)
        Me.pnlBottom.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.Size = New System.Drawing.Size(792, 41)
        Me.pnlBottom.TabIndex = 1
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblMsg.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblMsg.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsg.Location = New System.Drawing.Point(200, 3)
        Me.lblMsg.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(400, 35)
        Me.lblMsg.TabIndex = 12
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMode
        '
        Me.lblMode.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblMode.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMode.Location = New System.Drawing.Point(9, 9)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(146, 26)
        Me.lblMode.TabIndex = 11
        Me.lblMode.Text = "lblMode"
        Me.lblMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdExit
        '
        Me.cmdExit.Location = New System.Drawing.Point(680, 2)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(108, 35)
        Me.cmdExit.TabIndex = 10
        Me.cmdExit.Text = "結束"
        Me.cmdExit.UseVisualStyleBackColor = True
        '
        'pnlTop
        '
        Me.pnlTop.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.pnlTop.Controls.Add(Me.lblDate)
        Me.pnlTop.Controls.Add(Me.lblProgID)
        Me.pnlTop.Controls.Add(Me.lblTitle)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(792, 40)
        Me.pnlTop.TabIndex = 2
        '
        'lblDate
        '
        Me.lblDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblDate.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDate.Location = New System.Drawing.Point(643, 6)
        Me.lblDate.Name = "lblDate"
        Me.lblDate.Size = New System.Drawing.Size(146, 26)
        Me.lblDate.TabIndex = 2
        Me.lblDate.Text = "2014-09-11"
        Me.lblDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProgID
        '
        Me.lblProgID.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.lblProgID.Font = New System.Drawing.Font("Times New Roman", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProgID.Location = New System.Drawing.Point(12, 9)
        Me.lblProgID.Name = "lblProgID"
        Me.lblProgID.Size = New System.Drawing.Size(110, 26)
        Me.lblProgID.TabIndex = 1
        Me.lblProgID.Text = "AP011"
        Me.lblProgID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTitle
        '
        Me.lblTitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTitle.Font = New System.Drawing.Font("新細明體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblTitle.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblTitle.Location = New System.Drawing.Point(250, 2)
        Me.lblTitle.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(300, 35)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "資料庫復原作業"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'pnlMain
        '
        Me.pnlMain.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlMain.Controls.Add(Me.tabMain)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 40)
        Me.pnlMain.Margin = New System.Windows.Forms.Padding(4)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(792, 530)
        Me.pnlMain.TabIndex = 3
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.pag1)
        Me.tabMain.Controls.Add(Me.pag2)
        Me.tabMain.Controls.Add(Me.pag3)
        Me.tabMain.Controls.Add(Me.pag4)
        Me.tabMain.Controls.Add(Me.pag5)
        Me.tabMain.Font = New System.Drawing.Font("Tahoma", 13.25!)
        Me.tabMain.Location = New System.Drawing.Point(2, 2)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.Size = New System.Drawing.Size(787, 480)
        Me.tabMain.TabIndex = 3
        Me.tabMain.TabsSpacing = 1
        Me.tabMain.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.tabMain.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'pag1
        '
        Me.pag1.CaptionText = "TabPage1"
        Me.pag1.Controls.Add(Me.cmdLoadAppend)
        Me.pag1.Controls.Add(Me.cmdLoadSelectFile)
        Me.pag1.Controls.Add(Me.cmdLoadDDfiles)
        Me.pag1.Controls.Add(Me.chkAutoKill)
        Me.pag1.Controls.Add(Me.chkSelectFile)
        Me.pag1.Controls.Add(Me.chkStoreID)
        Me.pag1.Controls.Add(Me.cmdSelectDir)
        Me.pag1.Controls.Add(Me.txtDir)
        Me.pag1.Controls.Add(Me.lblDir)
        Me.pag1.Controls.Add(Me.fgList)
        Me.pag1.Location = New System.Drawing.Point(1, 34)
        Me.pag1.Name = "pag1"
        Me.pag1.Size = New System.Drawing.Size(785, 445)
        Me.pag1.TabIndex = 0
        Me.pag1.Text = "交易資料DD檔"
        '
        'cmdLoadAppend
        '
        Me.cmdLoadAppend.BackColor = System.Drawing.Color.White
        Me.cmdLoadAppend.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdLoadAppend.Location = New System.Drawing.Point(645, 374)
        Me.cmdLoadAppend.Name = "cmdLoadAppend"
        Me.cmdLoadAppend.Size = New System.Drawing.Size(105, 49)
        Me.cmdLoadAppend.TabIndex = 81
        Me.cmdLoadAppend.Text = "單機備援作業DD檔載入"
        Me.cmdLoadAppend.UseVisualStyleBackColor = False
        Me.cmdLoadAppend.Visible = False
        '
        'cmdLoadSelectFile
        '
        Me.cmdLoadSelectFile.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cmdLoadSelectFile.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdLoadSelectFile.Location = New System.Drawing.Point(651, 316)
        Me.cmdLoadSelectFile.Name = "cmdLoadSelectFile"
        Me.cmdLoadSelectFile.Size = New System.Drawing.Size(105, 52)
        Me.cmdLoadSelectFile.TabIndex = 80
        Me.cmdLoadSelectFile.Text = "單檔載入"
        Me.cmdLoadSelectFile.UseVisualStyleBackColor = False
        '
        'cmdLoadDDfiles
        '
        Me.cmdLoadDDfiles.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cmdLoadDDfiles.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdLoadDDfiles.Location = New System.Drawing.Point(651, 228)
        Me.cmdLoadDDfiles.Name = "cmdLoadDDfiles"
        Me.cmdLoadDDfiles.Size = New System.Drawing.Size(105, 54)
        Me.cmdLoadDDfiles.TabIndex = 79
        Me.cmdLoadDDfiles.Text = "&E 執行轉檔"
        Me.cmdLoadDDfiles.UseVisualStyleBackColor = False
        '
        'chkAutoKill
        '
        Me.chkAutoKill.BackColor = System.Drawing.SystemColors.Control
        Me.chkAutoKill.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.chkAutoKill.Location = New System.Drawing.Point(644, 161)
        Me.chkAutoKill.Name = "chkAutoKill"
        Me.chkAutoKill.Size = New System.Drawing.Size(98, 49)
        Me.chkAutoKill.TabIndex = 78
        Me.chkAutoKill.Text = "轉檔完成自動刪檔"
        Me.chkAutoKill.UseVisualStyleBackColor = False
        Me.chkAutoKill.Visible = False
        '
        'chkSelectFile
        '
        Me.chkSelectFile.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelectFile.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.chkSelectFile.Location = New System.Drawing.Point(644, 129)
        Me.chkSelectFile.Name = "chkSelectFile"
        Me.chkSelectFile.Size = New System.Drawing.Size(138, 23)
        Me.chkSelectFile.TabIndex = 77
        Me.chkSelectFile.Text = "只載入選取檔案"
        Me.chkSelectFile.UseVisualStyleBackColor = False
        '
        'chkStoreID
        '
        Me.chkStoreID.BackColor = System.Drawing.SystemColors.Control
        Me.chkStoreID.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.chkStoreID.Location = New System.Drawing.Point(640, 69)
        Me.chkStoreID.Name = "chkStoreID"
        Me.chkStoreID.Size = New System.Drawing.Size(116, 54)
        Me.chkStoreID.TabIndex = 76
        Me.chkStoreID.Text = "只列出店代號相同檔案"
        Me.chkStoreID.UseVisualStyleBackColor = False
        Me.chkStoreID.Visible = False
        '
        'cmdSelectDir
        '
        Me.cmdSelectDir.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdSelectDir.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdSelectDir.Location = New System.Drawing.Point(630, 16)
        Me.cmdSelectDir.Name = "cmdSelectDir"
        Me.cmdSelectDir.Size = New System.Drawing.Size(50, 32)
        Me.cmdSelectDir.TabIndex = 75
        Me.cmdSelectDir.Text = "..."
        Me.cmdSelectDir.UseVisualStyleBackColor = False
        '
        'txtDir
        '
        Me.txtDir.Location = New System.Drawing.Point(193, 19)
        Me.txtDir.Name = "txtDir"
        Me.txtDir.Size = New System.Drawing.Size(430, 29)
        Me.txtDir.TabIndex = 74
        '
        'lblDir
        '
        Me.lblDir.BackColor = System.Drawing.SystemColors.Control
        Me.lblDir.Location = New System.Drawing.Point(8, 21)
        Me.lblDir.Name = "lblDir"
        Me.lblDir.Size = New System.Drawing.Size(181, 26)
        Me.lblDir.TabIndex = 73
        Me.lblDir.Text = "交易資料DD檔目錄:"
        Me.lblDir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fgList
        '
        Me.fgList.ColumnInfo = "10,0,0,0,0,140,Columns:"
        Me.fgList.ExtendLastCol = True
        Me.fgList.FixedCols = 0
        Me.fgList.GridColorFixed = System.Drawing.SystemColors.ControlDark
        Me.fgList.Location = New System.Drawing.Point(5, 69)
        Me.fgList.Name = "fgList"
        Me.fgList.NodeClosedPicture = Nothing
        Me.fgList.NodeOpenPicture = Nothing
        Me.fgList.OutlineCol = -1
        Me.fgList.RowHeightMin = 30
        Me.fgList.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionByRow
        Me.fgList.Size = New System.Drawing.Size(621, 359)
        Me.fgList.StyleInfo = resources.GetString("fgList.StyleInfo")
        Me.fgList.TabIndex = 72
        Me.fgList.TreeColor = System.Drawing.Color.DarkGray
        Me.fgList.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'pag2
        '
        Me.pag2.BackColor = System.Drawing.Color.White
        Me.pag2.Controls.Add(Me.cmdLoadInvD)
        Me.pag2.Controls.Add(Me.chkSelectFile1)
        Me.pag2.Controls.Add(Me.fgList1)
        Me.pag2.Controls.Add(Me.cmdSelectDir1)
        Me.pag2.Controls.Add(Me.txtDirInvD)
        Me.pag2.Controls.Add(Me.Label1)
        Me.pag2.Controls.Add(Me.fgTmp)
        Me.pag2.Controls.Add(Me.cmdSetItemCode)
        Me.pag2.Controls.Add(Me.cmdUpdNewField)
        Me.pag2.Controls.Add(Me.cmdUpdQty)
        Me.pag2.Location = New System.Drawing.Point(1, 34)
        Me.pag2.Name = "pag2"
        Me.pag2.Size = New System.Drawing.Size(785, 445)
        Me.pag2.TabIndex = 1
        Me.pag2.Text = "還原電子發票InvD檔"
        '
        'cmdLoadInvD
        '
        Me.cmdLoadInvD.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cmdLoadInvD.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdLoadInvD.Location = New System.Drawing.Point(623, 82)
        Me.cmdLoadInvD.Name = "cmdLoadInvD"
        Me.cmdLoadInvD.Size = New System.Drawing.Size(105, 54)
        Me.cmdLoadInvD.TabIndex = 93
        Me.cmdLoadInvD.Text = "執行轉入"
        Me.cmdLoadInvD.UseVisualStyleBackColor = False
        '
        'chkSelectFile1
        '
        Me.chkSelectFile1.AutoSize = True
        Me.chkSelectFile1.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelectFile1.Font = New System.Drawing.Font("Tahoma", 12.25!)
        Me.chkSelectFile1.Location = New System.Drawing.Point(607, 155)
        Me.chkSelectFile1.Name = "chkSelectFile1"
        Me.chkSelectFile1.Size = New System.Drawing.Size(148, 25)
        Me.chkSelectFile1.TabIndex = 92
        Me.chkSelectFile1.Text = "只載入選取檔案"
        Me.chkSelectFile1.UseVisualStyleBackColor = False
        '
        'fgList1
        '
        Me.fgList1.ColumnInfo = "10,0,0,0,0,140,Columns:"
        Me.fgList1.ExtendLastCol = True
        Me.fgList1.FixedCols = 0
        Me.fgList1.GridColorFixed = System.Drawing.SystemColors.ControlDark
        Me.fgList1.Location = New System.Drawing.Point(23, 82)
        Me.fgList1.Name = "fgList1"
        Me.fgList1.NodeClosedPicture = Nothing
        Me.fgList1.NodeOpenPicture = Nothing
        Me.fgList1.OutlineCol = -1
        Me.fgList1.RowHeightMin = 30
        Me.fgList1.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionListBox
        Me.fgList1.Size = New System.Drawing.Size(554, 343)
        Me.fgList1.StyleInfo = resources.GetString("fgList1.StyleInfo")
        Me.fgList1.TabIndex = 91
        Me.fgList1.TreeColor = System.Drawing.Color.DarkGray
        Me.fgList1.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'cmdSelectDir1
        '
        Me.cmdSelectDir1.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdSelectDir1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdSelectDir1.Location = New System.Drawing.Point(527, 31)
        Me.cmdSelectDir1.Name = "cmdSelectDir1"
        Me.cmdSelectDir1.Size = New System.Drawing.Size(50, 32)
        Me.cmdSelectDir1.TabIndex = 90
        Me.cmdSelectDir1.Text = "..."
        Me.cmdSelectDir1.UseVisualStyleBackColor = False
        '
        'txtDirInvD
        '
        Me.txtDirInvD.Location = New System.Drawing.Point(211, 31)
        Me.txtDirInvD.Name = "txtDirInvD"
        Me.txtDirInvD.Size = New System.Drawing.Size(310, 29)
        Me.txtDirInvD.TabIndex = 89
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Location = New System.Drawing.Point(26, 33)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(181, 26)
        Me.Label1.TabIndex = 88
        Me.Label1.Text = "InvD資料檔目錄:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fgTmp
        '
        Me.fgTmp.ColumnInfo = "10,0,0,0,0,140,Columns:"
        Me.fgTmp.ExtendLastCol = True
        Me.fgTmp.FixedCols = 0
        Me.fgTmp.GridColorFixed = System.Drawing.SystemColors.ControlDark
        Me.fgTmp.Location = New System.Drawing.Point(451, 213)
        Me.fgTmp.Name = "fgTmp"
        Me.fgTmp.NodeClosedPicture = Nothing
        Me.fgTmp.NodeOpenPicture = Nothing
        Me.fgTmp.OutlineCol = -1
        Me.fgTmp.RowHeightMin = 30
        Me.fgTmp.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionByRow
        Me.fgTmp.Size = New System.Drawing.Size(294, 99)
        Me.fgTmp.StyleInfo = resources.GetString("fgTmp.StyleInfo")
        Me.fgTmp.TabIndex = 84
        Me.fgTmp.TreeColor = System.Drawing.Color.DarkGray
        Me.fgTmp.Visible = False
        Me.fgTmp.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'cmdSetItemCode
        '
        Me.cmdSetItemCode.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cmdSetItemCode.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdSetItemCode.Location = New System.Drawing.Point(602, 271)
        Me.cmdSetItemCode.Name = "cmdSetItemCode"
        Me.cmdSetItemCode.Size = New System.Drawing.Size(162, 60)
        Me.cmdSetItemCode.TabIndex = 83
        Me.cmdSetItemCode.Text = "依照左邊表格設定  更新品項代碼"
        Me.cmdSetItemCode.UseVisualStyleBackColor = False
        Me.cmdSetItemCode.Visible = False
        '
        'cmdUpdNewField
        '
        Me.cmdUpdNewField.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cmdUpdNewField.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdUpdNewField.Location = New System.Drawing.Point(566, 365)
        Me.cmdUpdNewField.Name = "cmdUpdNewField"
        Me.cmdUpdNewField.Size = New System.Drawing.Size(198, 53)
        Me.cmdUpdNewField.TabIndex = 82
        Me.cmdUpdNewField.Text = "更新點單檔新欄位(RefCheckNo/RefKPType)"
        Me.cmdUpdNewField.UseVisualStyleBackColor = False
        Me.cmdUpdNewField.Visible = False
        '
        'cmdUpdQty
        '
        Me.cmdUpdQty.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cmdUpdQty.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdUpdQty.Location = New System.Drawing.Point(590, 337)
        Me.cmdUpdQty.Name = "cmdUpdQty"
        Me.cmdUpdQty.Size = New System.Drawing.Size(187, 53)
        Me.cmdUpdQty.TabIndex = 80
        Me.cmdUpdQty.Text = " 支援數量輸入小數點     (更新點單檔Qty欄位)"
        Me.cmdUpdQty.UseVisualStyleBackColor = False
        Me.cmdUpdQty.Visible = False
        '
        'pag3
        '
        Me.pag3.BackColor = System.Drawing.Color.White
        Me.pag3.CaptionText = "備份還原"
        Me.pag3.Controls.Add(Me.lbl01)
        Me.pag3.Controls.Add(Me.cmdEXEC)
        Me.pag3.Controls.Add(Me.cmdPrint)
        Me.pag3.Controls.Add(Me.cmdRestoreTK)
        Me.pag3.Controls.Add(Me.cmdRestoreFits)
        Me.pag3.Controls.Add(Me.cmdViewFile)
        Me.pag3.Controls.Add(Me.cmdSelectFile)
        Me.pag3.Controls.Add(Me.txtFile)
        Me.pag3.Controls.Add(Me.lblFile)
        Me.pag3.Location = New System.Drawing.Point(1, 34)
        Me.pag3.Name = "pag3"
        Me.pag3.Size = New System.Drawing.Size(785, 445)
        Me.pag3.TabIndex = 2
        Me.pag3.Text = "即時備份還原"
        '
        'lbl01
        '
        Me.lbl01.BackColor = System.Drawing.SystemColors.Control
        Me.lbl01.ForeColor = System.Drawing.Color.Red
        Me.lbl01.Location = New System.Drawing.Point(51, 121)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.Size = New System.Drawing.Size(293, 96)
        Me.lbl01.TabIndex = 85
        Me.lbl01.Text = "請在主機上執行本作業"
        '
        'cmdEXEC
        '
        Me.cmdEXEC.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cmdEXEC.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdEXEC.Location = New System.Drawing.Point(183, 347)
        Me.cmdEXEC.Name = "cmdEXEC"
        Me.cmdEXEC.Size = New System.Drawing.Size(124, 48)
        Me.cmdEXEC.TabIndex = 84
        Me.cmdEXEC.Text = "&E 執行轉檔"
        Me.cmdEXEC.UseVisualStyleBackColor = False
        '
        'cmdPrint
        '
        Me.cmdPrint.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cmdPrint.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdPrint.Location = New System.Drawing.Point(309, 347)
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(124, 48)
        Me.cmdPrint.TabIndex = 83
        Me.cmdPrint.Text = "&P 列印記錄"
        Me.cmdPrint.UseVisualStyleBackColor = False
        '
        'cmdRestoreTK
        '
        Me.cmdRestoreTK.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cmdRestoreTK.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdRestoreTK.Location = New System.Drawing.Point(529, 256)
        Me.cmdRestoreTK.Name = "cmdRestoreTK"
        Me.cmdRestoreTK.Size = New System.Drawing.Size(136, 59)
        Me.cmdRestoreTK.TabIndex = 82
        Me.cmdRestoreTK.Text = "載入備份票券檔"
        Me.cmdRestoreTK.UseVisualStyleBackColor = False
        '
        'cmdRestoreFits
        '
        Me.cmdRestoreFits.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cmdRestoreFits.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdRestoreFits.Location = New System.Drawing.Point(529, 168)
        Me.cmdRestoreFits.Name = "cmdRestoreFits"
        Me.cmdRestoreFits.Size = New System.Drawing.Size(135, 64)
        Me.cmdRestoreFits.TabIndex = 81
        Me.cmdRestoreFits.Text = "載入備份MDB"
        Me.cmdRestoreFits.UseVisualStyleBackColor = False
        '
        'cmdViewFile
        '
        Me.cmdViewFile.BackColor = System.Drawing.Color.LemonChiffon
        Me.cmdViewFile.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdViewFile.Location = New System.Drawing.Point(520, 70)
        Me.cmdViewFile.Name = "cmdViewFile"
        Me.cmdViewFile.Size = New System.Drawing.Size(105, 31)
        Me.cmdViewFile.TabIndex = 80
        Me.cmdViewFile.Text = "檔案瀏覽"
        Me.cmdViewFile.UseVisualStyleBackColor = False
        '
        'cmdSelectFile
        '
        Me.cmdSelectFile.BackColor = System.Drawing.Color.Gray
        Me.cmdSelectFile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdSelectFile.Location = New System.Drawing.Point(639, 38)
        Me.cmdSelectFile.Name = "cmdSelectFile"
        Me.cmdSelectFile.Size = New System.Drawing.Size(50, 32)
        Me.cmdSelectFile.TabIndex = 78
        Me.cmdSelectFile.Text = "..."
        Me.cmdSelectFile.UseVisualStyleBackColor = False
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(206, 41)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(430, 29)
        Me.txtFile.TabIndex = 77
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.SystemColors.Control
        Me.lblFile.Location = New System.Drawing.Point(21, 43)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(181, 26)
        Me.lblFile.TabIndex = 76
        Me.lblFile.Text = "備份資料庫檔案:"
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pag4
        '
        Me.pag4.Controls.Add(Me.cmdLoadPOfiles)
        Me.pag4.Controls.Add(Me.chkSelectFile2)
        Me.pag4.Controls.Add(Me.fgList2)
        Me.pag4.Controls.Add(Me.cmdSelectDir2)
        Me.pag4.Controls.Add(Me.txtOrderDir)
        Me.pag4.Controls.Add(Me.lbltxtOrderDir)
        Me.pag4.Location = New System.Drawing.Point(1, 34)
        Me.pag4.Name = "pag4"
        Me.pag4.Size = New System.Drawing.Size(785, 445)
        Me.pag4.TabIndex = 3
        Me.pag4.Text = "還原訂單檔"
        '
        'cmdLoadPOfiles
        '
        Me.cmdLoadPOfiles.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.cmdLoadPOfiles.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdLoadPOfiles.Location = New System.Drawing.Point(644, 245)
        Me.cmdLoadPOfiles.Name = "cmdLoadPOfiles"
        Me.cmdLoadPOfiles.Size = New System.Drawing.Size(105, 54)
        Me.cmdLoadPOfiles.TabIndex = 87
        Me.cmdLoadPOfiles.Text = "執行轉入"
        Me.cmdLoadPOfiles.UseVisualStyleBackColor = False
        '
        'chkSelectFile2
        '
        Me.chkSelectFile2.AutoSize = True
        Me.chkSelectFile2.BackColor = System.Drawing.SystemColors.Control
        Me.chkSelectFile2.Font = New System.Drawing.Font("Tahoma", 12.25!)
        Me.chkSelectFile2.Location = New System.Drawing.Point(612, 172)
        Me.chkSelectFile2.Name = "chkSelectFile2"
        Me.chkSelectFile2.Size = New System.Drawing.Size(148, 25)
        Me.chkSelectFile2.TabIndex = 86
        Me.chkSelectFile2.Text = "只載入選取檔案"
        Me.chkSelectFile2.UseVisualStyleBackColor = False
        '
        'fgList2
        '
        Me.fgList2.ColumnInfo = "10,0,0,0,0,140,Columns:"
        Me.fgList2.ExtendLastCol = True
        Me.fgList2.FixedCols = 0
        Me.fgList2.GridColorFixed = System.Drawing.SystemColors.ControlDark
        Me.fgList2.Location = New System.Drawing.Point(52, 99)
        Me.fgList2.Name = "fgList2"
        Me.fgList2.NodeClosedPicture = Nothing
        Me.fgList2.NodeOpenPicture = Nothing
        Me.fgList2.OutlineCol = -1
        Me.fgList2.RowHeightMin = 30
        Me.fgList2.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionListBox
        Me.fgList2.Size = New System.Drawing.Size(554, 313)
        Me.fgList2.StyleInfo = resources.GetString("fgList2.StyleInfo")
        Me.fgList2.TabIndex = 85
        Me.fgList2.TreeColor = System.Drawing.Color.DarkGray
        Me.fgList2.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'cmdSelectDir2
        '
        Me.cmdSelectDir2.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdSelectDir2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdSelectDir2.Location = New System.Drawing.Point(653, 46)
        Me.cmdSelectDir2.Name = "cmdSelectDir2"
        Me.cmdSelectDir2.Size = New System.Drawing.Size(50, 32)
        Me.cmdSelectDir2.TabIndex = 81
        Me.cmdSelectDir2.Text = "..."
        Me.cmdSelectDir2.UseVisualStyleBackColor = False
        '
        'txtOrderDir
        '
        Me.txtOrderDir.Location = New System.Drawing.Point(220, 49)
        Me.txtOrderDir.Name = "txtOrderDir"
        Me.txtOrderDir.Size = New System.Drawing.Size(430, 29)
        Me.txtOrderDir.TabIndex = 80
        '
        'lbltxtOrderDir
        '
        Me.lbltxtOrderDir.BackColor = System.Drawing.SystemColors.Control
        Me.lbltxtOrderDir.Location = New System.Drawing.Point(35, 51)
        Me.lbltxtOrderDir.Name = "lbltxtOrderDir"
        Me.lbltxtOrderDir.Size = New System.Drawing.Size(181, 26)
        Me.lbltxtOrderDir.TabIndex = 79
        Me.lbltxtOrderDir.Text = "交易資料PO檔目錄:"
        Me.lbltxtOrderDir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pag5
        '
        Me.pag5.Controls.Add(Me.cmdRestoreBK35SD)
        Me.pag5.Controls.Add(Me.fg3)
        Me.pag5.Controls.Add(Me.cmdSelectDir3)
        Me.pag5.Controls.Add(Me.txtRestoreDir)
        Me.pag5.Controls.Add(Me.lbltxtRestoreDir)
        Me.pag5.Controls.Add(Me.fgReg)
        Me.pag5.Controls.Add(Me.cmdRestoreInvE)
        Me.pag5.Location = New System.Drawing.Point(1, 34)
        Me.pag5.Name = "pag5"
        Me.pag5.Size = New System.Drawing.Size(785, 445)
        Me.pag5.TabIndex = 4
        Me.pag5.Text = "系統復原"
        '
        'cmdRestoreBK35SD
        '
        Me.cmdRestoreBK35SD.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.cmdRestoreBK35SD.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdRestoreBK35SD.Location = New System.Drawing.Point(644, 128)
        Me.cmdRestoreBK35SD.Name = "cmdRestoreBK35SD"
        Me.cmdRestoreBK35SD.Size = New System.Drawing.Size(105, 54)
        Me.cmdRestoreBK35SD.TabIndex = 88
        Me.cmdRestoreBK35SD.Text = "開始復原"
        Me.cmdRestoreBK35SD.UseVisualStyleBackColor = False
        '
        'fg3
        '
        Me.fg3.ColumnInfo = "10,0,0,0,0,140,Columns:"
        Me.fg3.ExtendLastCol = True
        Me.fg3.FixedCols = 0
        Me.fg3.GridColorFixed = System.Drawing.SystemColors.ControlDark
        Me.fg3.Location = New System.Drawing.Point(44, 110)
        Me.fg3.Name = "fg3"
        Me.fg3.NodeClosedPicture = Nothing
        Me.fg3.NodeOpenPicture = Nothing
        Me.fg3.OutlineCol = -1
        Me.fg3.RowHeightMin = 30
        Me.fg3.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionByRow
        Me.fg3.Size = New System.Drawing.Size(554, 313)
        Me.fg3.StyleInfo = resources.GetString("fg3.StyleInfo")
        Me.fg3.TabIndex = 86
        Me.fg3.TreeColor = System.Drawing.Color.DarkGray
        Me.fg3.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'cmdSelectDir3
        '
        Me.cmdSelectDir3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cmdSelectDir3.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmdSelectDir3.Location = New System.Drawing.Point(616, 52)
        Me.cmdSelectDir3.Name = "cmdSelectDir3"
        Me.cmdSelectDir3.Size = New System.Drawing.Size(50, 32)
        Me.cmdSelectDir3.TabIndex = 84
        Me.cmdSelectDir3.Text = "..."
        Me.cmdSelectDir3.UseVisualStyleBackColor = False
        '
        'txtRestoreDir
        '
        Me.txtRestoreDir.Location = New System.Drawing.Point(183, 55)
        Me.txtRestoreDir.Name = "txtRestoreDir"
        Me.txtRestoreDir.Size = New System.Drawing.Size(430, 29)
        Me.txtRestoreDir.TabIndex = 83
        '
        'lbltxtRestoreDir
        '
        Me.lbltxtRestoreDir.BackColor = System.Drawing.SystemColors.Control
        Me.lbltxtRestoreDir.Location = New System.Drawing.Point(18, 54)
        Me.lbltxtRestoreDir.Name = "lbltxtRestoreDir"
        Me.lbltxtRestoreDir.Size = New System.Drawing.Size(161, 26)
        Me.lbltxtRestoreDir.TabIndex = 82
        Me.lbltxtRestoreDir.Text = "系統備份檔目錄:"
        Me.lbltxtRestoreDir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'fgReg
        '
        Me.fgReg.ColumnInfo = "10,0,0,0,0,140,Columns:"
        Me.fgReg.ExtendLastCol = True
        Me.fgReg.FixedCols = 0
        Me.fgReg.GridColorFixed = System.Drawing.SystemColors.ControlDark
        Me.fgReg.Location = New System.Drawing.Point(375, 280)
        Me.fgReg.Name = "fgReg"
        Me.fgReg.NodeClosedPicture = Nothing
        Me.fgReg.NodeOpenPicture = Nothing
        Me.fgReg.OutlineCol = -1
        Me.fgReg.RowHeightMin = 30
        Me.fgReg.SelectionMode = C1.Win.C1FlexGrid.Classic.SelModeSettings.flexSelectionByRow
        Me.fgReg.Size = New System.Drawing.Size(402, 143)
        Me.fgReg.StyleInfo = resources.GetString("fgReg.StyleInfo")
        Me.fgReg.TabIndex = 87
        Me.fgReg.TreeColor = System.Drawing.Color.DarkGray
        Me.fgReg.Visible = False
        Me.fgReg.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'cmdRestoreInvE
        '
        Me.cmdRestoreInvE.BackColor = System.Drawing.Color.White
        Me.cmdRestoreInvE.Font = New System.Drawing.Font("新細明體", 12.25!)
        Me.cmdRestoreInvE.Location = New System.Drawing.Point(608, 262)
        Me.cmdRestoreInvE.Name = "cmdRestoreInvE"
        Me.cmdRestoreInvE.Size = New System.Drawing.Size(141, 54)
        Me.cmdRestoreInvE.TabIndex = 89
        Me.cmdRestoreInvE.Text = "復原電子發票檔"
        Me.cmdRestoreInvE.UseVisualStyleBackColor = False
        Me.cmdRestoreInvE.Visible = False
        '
        'C1SizerLight1
        '
        Me.C1SizerLight1.Enabled = False
        Me.C1SizerLight1.ResizeFonts = False
        Me.C1SizerLight1.SetAutoResize(Me, False)
        '
        'Timer1
        '
        '
        'frmAP011
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(792, 570)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MinimizeBox = False
        Me.Name = "frmAP011"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "fmMain"
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlTop.ResumeLayout(False)
        Me.pnlMain.ResumeLayout(False)
        CType(Me.tabMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMain.ResumeLayout(False)
        Me.pag1.ResumeLayout(False)
        Me.pag1.PerformLayout()
        CType(Me.fgList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pag2.ResumeLayout(False)
        Me.pag2.PerformLayout()
        CType(Me.fgList1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgTmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pag3.ResumeLayout(False)
        Me.pag3.PerformLayout()
        Me.pag4.ResumeLayout(False)
        Me.pag4.PerformLayout()
        CType(Me.fgList2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pag5.ResumeLayout(False)
        Me.pag5.PerformLayout()
        CType(Me.fg3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fgReg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlBottom As System.Windows.Forms.Panel
    Friend WithEvents pnlTop As System.Windows.Forms.Panel
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents C1SizerLight1 As C1.Win.C1Sizer.C1SizerLight
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents lblMode As System.Windows.Forms.Label
    Friend WithEvents lblDate As System.Windows.Forms.Label
    Friend WithEvents lblProgID As System.Windows.Forms.Label
    Friend WithEvents lblMsg As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents tabMain As C1.Win.C1Command.C1DockingTab
    Friend WithEvents pag1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents pag2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents cmdLoadAppend As System.Windows.Forms.Button
    Friend WithEvents cmdLoadSelectFile As System.Windows.Forms.Button
    Friend WithEvents cmdLoadDDfiles As System.Windows.Forms.Button
    Friend WithEvents chkAutoKill As System.Windows.Forms.CheckBox
    Friend WithEvents chkSelectFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkStoreID As System.Windows.Forms.CheckBox
    Friend WithEvents cmdSelectDir As System.Windows.Forms.Button
    Friend WithEvents txtDir As System.Windows.Forms.TextBox
    Friend WithEvents lblDir As System.Windows.Forms.Label
    Friend WithEvents fgList As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
    Friend WithEvents fgTmp As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
    Friend WithEvents cmdSetItemCode As System.Windows.Forms.Button
    Friend WithEvents cmdUpdNewField As System.Windows.Forms.Button
    Friend WithEvents cmdUpdQty As System.Windows.Forms.Button
    Friend WithEvents pag3 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents pag4 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents pag5 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents lbl01 As System.Windows.Forms.Label
    Friend WithEvents cmdEXEC As System.Windows.Forms.Button
    Friend WithEvents cmdPrint As System.Windows.Forms.Button
    Friend WithEvents cmdRestoreTK As System.Windows.Forms.Button
    Friend WithEvents cmdRestoreFits As System.Windows.Forms.Button
    Friend WithEvents cmdViewFile As System.Windows.Forms.Button
    Friend WithEvents cmdSelectFile As System.Windows.Forms.Button
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents cmdSelectDir2 As System.Windows.Forms.Button
    Friend WithEvents txtOrderDir As System.Windows.Forms.TextBox
    Friend WithEvents lbltxtOrderDir As System.Windows.Forms.Label
    Friend WithEvents cmdLoadPOfiles As System.Windows.Forms.Button
    Friend WithEvents chkSelectFile2 As System.Windows.Forms.CheckBox
    Friend WithEvents fgList2 As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
    Friend WithEvents cmdRestoreInvE As System.Windows.Forms.Button
    Friend WithEvents cmdRestoreBK35SD As System.Windows.Forms.Button
    Friend WithEvents fg3 As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
    Friend WithEvents cmdSelectDir3 As System.Windows.Forms.Button
    Friend WithEvents txtRestoreDir As System.Windows.Forms.TextBox
    Friend WithEvents lbltxtRestoreDir As System.Windows.Forms.Label
    Friend WithEvents fgReg As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents cmdLoadInvD As Button
    Friend WithEvents chkSelectFile1 As CheckBox
    Friend WithEvents fgList1 As C1.Win.C1FlexGrid.Classic.C1FlexGridClassic
    Friend WithEvents cmdSelectDir1 As Button
    Friend WithEvents txtDirInvD As TextBox
    Friend WithEvents Label1 As Label
End Class
