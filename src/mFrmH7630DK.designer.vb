<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class mFrmH7630DK
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblTenpo = New System.Windows.Forms.Label()
        Me.CntFP = New cntFkeyPanel.cntFkeyPanel()
        Me.lblMemo1 = New System.Windows.Forms.Label()
        Me.CntHP = New cntHaedPanel.cntHeadPanel()
        Me.lbl処理区分 = New System.Windows.Forms.Label()
        Me.txtTenpo = New NnsTextBox.NnsTextBox()
        Me.lblTenpoNM = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtBAISUGEND = New NnsTextBox.NnsTextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtTBAISUFLG = New NnsTextBox.NnsTextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtPKASANP = New NnsTextBox.NnsTextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPKASANK = New NnsTextBox.NnsTextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPBAISU = New NnsTextBox.NnsTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPTENSUP = New NnsTextBox.NnsTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtPTENSUK = New NnsTextBox.NnsTextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtEDateE = New NnsTextBox.NnsTextBox()
        Me.txtEdateS = New NnsTextBox.NnsTextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblEDate = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtTBAISU = New NnsTextBox.NnsTextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtPOINTP = New NnsTextBox.NnsTextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.txtPOINTK = New NnsTextBox.NnsTextBox()
        Me.txtHDATE = New NnsTextBox.NnsTextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblTenpo
        '
        Me.lblTenpo.BackColor = System.Drawing.Color.Transparent
        Me.lblTenpo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpo.Location = New System.Drawing.Point(16, 110)
        Me.lblTenpo.Name = "lblTenpo"
        Me.lblTenpo.Size = New System.Drawing.Size(154, 26)
        Me.lblTenpo.TabIndex = 0
        Me.lblTenpo.Text = "店舗コード *:"
        Me.lblTenpo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CntFP
        '
        Me.CntFP.Location = New System.Drawing.Point(0, 616)
        Me.CntFP.Name = "CntFP"
        Me.CntFP.Size = New System.Drawing.Size(1012, 100)
        Me.CntFP.TabIndex = 1
        Me.CntFP.TabStop = False
        '
        'lblMemo1
        '
        Me.lblMemo1.BackColor = System.Drawing.Color.Transparent
        Me.lblMemo1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMemo1.ForeColor = System.Drawing.Color.Blue
        Me.lblMemo1.Location = New System.Drawing.Point(8, 592)
        Me.lblMemo1.Name = "lblMemo1"
        Me.lblMemo1.Size = New System.Drawing.Size(996, 24)
        Me.lblMemo1.TabIndex = 0
        Me.lblMemo1.Text = "店舗コードを入力してください　１－９９９"
        Me.lblMemo1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CntHP
        '
        Me.CntHP.Location = New System.Drawing.Point(0, -4)
        Me.CntHP.Name = "CntHP"
        Me.CntHP.Size = New System.Drawing.Size(1012, 96)
        Me.CntHP.TabIndex = 8
        Me.CntHP.TabStop = False
        '
        'lbl処理区分
        '
        Me.lbl処理区分.BackColor = System.Drawing.Color.LightGreen
        Me.lbl処理区分.Font = New System.Drawing.Font("ＭＳ ゴシック", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl処理区分.Location = New System.Drawing.Point(4, 60)
        Me.lbl処理区分.Name = "lbl処理区分"
        Me.lbl処理区分.Size = New System.Drawing.Size(256, 32)
        Me.lbl処理区分.TabIndex = 0
        '
        'txtTenpo
        '
        Me.txtTenpo.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtTenpo.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTenpo.HideSelection = False
        Me.txtTenpo.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTenpo.Location = New System.Drawing.Point(170, 110)
        Me.txtTenpo.MaxLength = 5
        Me.txtTenpo.Name = "txtTenpo"
        Me.txtTenpo.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtTenpo.NnsDecimal = 0
        Me.txtTenpo.NnsDefault = ""
        Me.txtTenpo.NnsErrValue = False
        Me.txtTenpo.NnsExitCheck = True
        Me.txtTenpo.NnsFormat = ""
        Me.txtTenpo.NnsMaxByte = 5
        Me.txtTenpo.NnsMaxValue = 99999D
        Me.txtTenpo.NnsMinValue = 1D
        Me.txtTenpo.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NO_USE_MODE
        Me.txtTenpo.NnsMsg = "入力は店舗コードです。"
        Me.txtTenpo.NnsNextFocus = True
        Me.txtTenpo.NnsOnlyChar = ""
        Me.txtTenpo.NnsSelAll = True
        Me.txtTenpo.Nnsﾏｲﾅｽ = False
        Me.txtTenpo.Size = New System.Drawing.Size(62, 26)
        Me.txtTenpo.TabIndex = 0
        Me.txtTenpo.Tag = "3"
        Me.txtTenpo.Text = "12345"
        Me.txtTenpo.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblTenpoNM
        '
        Me.lblTenpoNM.BackColor = System.Drawing.Color.DarkGray
        Me.lblTenpoNM.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTenpoNM.ForeColor = System.Drawing.Color.Black
        Me.lblTenpoNM.Location = New System.Drawing.Point(232, 110)
        Me.lblTenpoNM.Name = "lblTenpoNM"
        Me.lblTenpoNM.Size = New System.Drawing.Size(324, 26)
        Me.lblTenpoNM.TabIndex = 0
        Me.lblTenpoNM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.txtBAISUGEND)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.txtTBAISUFLG)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.txtPKASANP)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.txtPKASANK)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.txtPBAISU)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.txtPTENSUP)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.txtPTENSUK)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.txtEDateE)
        Me.GroupBox1.Controls.Add(Me.txtEdateS)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblEDate)
        Me.GroupBox1.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(340, 162)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(558, 220)
        Me.GroupBox1.TabIndex = 9
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "イベントポイント設定"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(328, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 26)
        Me.Label12.TabIndex = 30
        Me.Label12.Text = "倍"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtBAISUGEND
        '
        Me.txtBAISUGEND.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtBAISUGEND.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBAISUGEND.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtBAISUGEND.Location = New System.Drawing.Point(255, 180)
        Me.txtBAISUGEND.MaxLength = 3
        Me.txtBAISUGEND.Name = "txtBAISUGEND"
        Me.txtBAISUGEND.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtBAISUGEND.NnsDecimal = 0
        Me.txtBAISUGEND.NnsDefault = "0"
        Me.txtBAISUGEND.NnsErrValue = False
        Me.txtBAISUGEND.NnsExitCheck = True
        Me.txtBAISUGEND.NnsFormat = "#,##0"
        Me.txtBAISUGEND.NnsMaxByte = 3
        Me.txtBAISUGEND.NnsMaxValue = 999D
        Me.txtBAISUGEND.NnsMinValue = 0D
        Me.txtBAISUGEND.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NO_USE_MODE
        Me.txtBAISUGEND.NnsMsg = "入力は 0-999 です。"
        Me.txtBAISUGEND.NnsNextFocus = True
        Me.txtBAISUGEND.NnsOnlyChar = ""
        Me.txtBAISUGEND.NnsSelAll = True
        Me.txtBAISUGEND.Nnsﾏｲﾅｽ = False
        Me.txtBAISUGEND.Size = New System.Drawing.Size(72, 26)
        Me.txtBAISUGEND.TabIndex = 8
        Me.txtBAISUGEND.Tag = "16"
        Me.txtBAISUGEND.Text = "12345"
        Me.txtBAISUGEND.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(328, 152)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 26)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "(1.許可)"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTBAISUFLG
        '
        Me.txtTBAISUFLG.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtTBAISUFLG.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTBAISUFLG.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTBAISUFLG.Location = New System.Drawing.Point(255, 152)
        Me.txtTBAISUFLG.MaxLength = 1
        Me.txtTBAISUFLG.Name = "txtTBAISUFLG"
        Me.txtTBAISUFLG.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtTBAISUFLG.NnsDecimal = 0
        Me.txtTBAISUFLG.NnsDefault = "0"
        Me.txtTBAISUFLG.NnsErrValue = False
        Me.txtTBAISUFLG.NnsExitCheck = True
        Me.txtTBAISUFLG.NnsFormat = "#,##0"
        Me.txtTBAISUFLG.NnsMaxByte = 1
        Me.txtTBAISUFLG.NnsMaxValue = 1D
        Me.txtTBAISUFLG.NnsMinValue = 0D
        Me.txtTBAISUFLG.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NO_USE_MODE
        Me.txtTBAISUFLG.NnsMsg = "入力は 0-1 です。"
        Me.txtTBAISUFLG.NnsNextFocus = True
        Me.txtTBAISUFLG.NnsOnlyChar = ""
        Me.txtTBAISUFLG.NnsSelAll = True
        Me.txtTBAISUFLG.Nnsﾏｲﾅｽ = False
        Me.txtTBAISUFLG.Size = New System.Drawing.Size(72, 26)
        Me.txtTBAISUFLG.TabIndex = 7
        Me.txtTBAISUFLG.Tag = "15"
        Me.txtTBAISUFLG.Text = "12345"
        Me.txtTBAISUFLG.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(492, 124)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(42, 26)
        Me.Label10.TabIndex = 26
        Me.Label10.Text = "点"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPKASANP
        '
        Me.txtPKASANP.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtPKASANP.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPKASANP.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPKASANP.Location = New System.Drawing.Point(431, 124)
        Me.txtPKASANP.MaxLength = 3
        Me.txtPKASANP.Name = "txtPKASANP"
        Me.txtPKASANP.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtPKASANP.NnsDecimal = 0
        Me.txtPKASANP.NnsDefault = "0"
        Me.txtPKASANP.NnsErrValue = False
        Me.txtPKASANP.NnsExitCheck = True
        Me.txtPKASANP.NnsFormat = "#,##0"
        Me.txtPKASANP.NnsMaxByte = 3
        Me.txtPKASANP.NnsMaxValue = 999D
        Me.txtPKASANP.NnsMinValue = 0D
        Me.txtPKASANP.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NO_USE_MODE
        Me.txtPKASANP.NnsMsg = "入力は 0-999 です。"
        Me.txtPKASANP.NnsNextFocus = True
        Me.txtPKASANP.NnsOnlyChar = ""
        Me.txtPKASANP.NnsSelAll = True
        Me.txtPKASANP.Nnsﾏｲﾅｽ = False
        Me.txtPKASANP.Size = New System.Drawing.Size(62, 26)
        Me.txtPKASANP.TabIndex = 6
        Me.txtPKASANP.Tag = "14"
        Me.txtPKASANP.Text = "12345"
        Me.txtPKASANP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(328, 124)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 26)
        Me.Label11.TabIndex = 24
        Me.Label11.Text = "円以上"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPKASANK
        '
        Me.txtPKASANK.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtPKASANK.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPKASANK.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPKASANK.Location = New System.Drawing.Point(255, 124)
        Me.txtPKASANK.MaxLength = 5
        Me.txtPKASANK.Name = "txtPKASANK"
        Me.txtPKASANK.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtPKASANK.NnsDecimal = 0
        Me.txtPKASANK.NnsDefault = "0"
        Me.txtPKASANK.NnsErrValue = False
        Me.txtPKASANK.NnsExitCheck = True
        Me.txtPKASANK.NnsFormat = "#,##0"
        Me.txtPKASANK.NnsMaxByte = 5
        Me.txtPKASANK.NnsMaxValue = 99999D
        Me.txtPKASANK.NnsMinValue = 0D
        Me.txtPKASANK.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NO_USE_MODE
        Me.txtPKASANK.NnsMsg = "入力は 0-99999 です。"
        Me.txtPKASANK.NnsNextFocus = True
        Me.txtPKASANK.NnsOnlyChar = ""
        Me.txtPKASANK.NnsSelAll = True
        Me.txtPKASANK.Nnsﾏｲﾅｽ = False
        Me.txtPKASANK.Size = New System.Drawing.Size(72, 26)
        Me.txtPKASANK.TabIndex = 5
        Me.txtPKASANK.Tag = "13"
        Me.txtPKASANK.Text = "12345"
        Me.txtPKASANK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(328, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 26)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "倍"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPBAISU
        '
        Me.txtPBAISU.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtPBAISU.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPBAISU.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPBAISU.Location = New System.Drawing.Point(255, 96)
        Me.txtPBAISU.MaxLength = 3
        Me.txtPBAISU.Name = "txtPBAISU"
        Me.txtPBAISU.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtPBAISU.NnsDecimal = 0
        Me.txtPBAISU.NnsDefault = "0"
        Me.txtPBAISU.NnsErrValue = False
        Me.txtPBAISU.NnsExitCheck = True
        Me.txtPBAISU.NnsFormat = "#,##0"
        Me.txtPBAISU.NnsMaxByte = 3
        Me.txtPBAISU.NnsMaxValue = 999D
        Me.txtPBAISU.NnsMinValue = 0D
        Me.txtPBAISU.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NO_USE_MODE
        Me.txtPBAISU.NnsMsg = "入力は 0-999 です。"
        Me.txtPBAISU.NnsNextFocus = True
        Me.txtPBAISU.NnsOnlyChar = ""
        Me.txtPBAISU.NnsSelAll = True
        Me.txtPBAISU.Nnsﾏｲﾅｽ = False
        Me.txtPBAISU.Size = New System.Drawing.Size(72, 26)
        Me.txtPBAISU.TabIndex = 4
        Me.txtPBAISU.Tag = "12"
        Me.txtPBAISU.Text = "12345"
        Me.txtPBAISU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(492, 68)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(42, 26)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "点"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPTENSUP
        '
        Me.txtPTENSUP.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtPTENSUP.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPTENSUP.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPTENSUP.Location = New System.Drawing.Point(431, 68)
        Me.txtPTENSUP.MaxLength = 3
        Me.txtPTENSUP.Name = "txtPTENSUP"
        Me.txtPTENSUP.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtPTENSUP.NnsDecimal = 0
        Me.txtPTENSUP.NnsDefault = "0"
        Me.txtPTENSUP.NnsErrValue = False
        Me.txtPTENSUP.NnsExitCheck = True
        Me.txtPTENSUP.NnsFormat = "#,##0"
        Me.txtPTENSUP.NnsMaxByte = 3
        Me.txtPTENSUP.NnsMaxValue = 999D
        Me.txtPTENSUP.NnsMinValue = 0D
        Me.txtPTENSUP.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NO_USE_MODE
        Me.txtPTENSUP.NnsMsg = "入力は 0-999 です。"
        Me.txtPTENSUP.NnsNextFocus = True
        Me.txtPTENSUP.NnsOnlyChar = ""
        Me.txtPTENSUP.NnsSelAll = True
        Me.txtPTENSUP.Nnsﾏｲﾅｽ = False
        Me.txtPTENSUP.Size = New System.Drawing.Size(62, 26)
        Me.txtPTENSUP.TabIndex = 3
        Me.txtPTENSUP.Tag = "11"
        Me.txtPTENSUP.Text = "12345"
        Me.txtPTENSUP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(328, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 26)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "円→"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPTENSUK
        '
        Me.txtPTENSUK.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtPTENSUK.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPTENSUK.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPTENSUK.Location = New System.Drawing.Point(255, 68)
        Me.txtPTENSUK.MaxLength = 5
        Me.txtPTENSUK.Name = "txtPTENSUK"
        Me.txtPTENSUK.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtPTENSUK.NnsDecimal = 0
        Me.txtPTENSUK.NnsDefault = "0"
        Me.txtPTENSUK.NnsErrValue = False
        Me.txtPTENSUK.NnsExitCheck = True
        Me.txtPTENSUK.NnsFormat = "#,##0"
        Me.txtPTENSUK.NnsMaxByte = 5
        Me.txtPTENSUK.NnsMaxValue = 99999D
        Me.txtPTENSUK.NnsMinValue = 0D
        Me.txtPTENSUK.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NO_USE_MODE
        Me.txtPTENSUK.NnsMsg = "入力は 0-99999 です。"
        Me.txtPTENSUK.NnsNextFocus = True
        Me.txtPTENSUK.NnsOnlyChar = ""
        Me.txtPTENSUK.NnsSelAll = True
        Me.txtPTENSUK.Nnsﾏｲﾅｽ = False
        Me.txtPTENSUK.Size = New System.Drawing.Size(72, 26)
        Me.txtPTENSUK.TabIndex = 2
        Me.txtPTENSUK.Tag = "10"
        Me.txtPTENSUK.Text = "12345"
        Me.txtPTENSUK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(328, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 26)
        Me.Label6.TabIndex = 17
        Me.Label6.Text = "～"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtEDateE
        '
        Me.txtEDateE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtEDateE.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEDateE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtEDateE.Location = New System.Drawing.Point(370, 40)
        Me.txtEDateE.MaxLength = 10
        Me.txtEDateE.Name = "txtEDateE"
        Me.txtEDateE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtEDateE.NnsDecimal = 0
        Me.txtEDateE.NnsDefault = "0"
        Me.txtEDateE.NnsErrValue = False
        Me.txtEDateE.NnsExitCheck = True
        Me.txtEDateE.NnsFormat = ""
        Me.txtEDateE.NnsMaxByte = 10
        Me.txtEDateE.NnsMaxValue = 99999D
        Me.txtEDateE.NnsMinValue = 0D
        Me.txtEDateE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DATE_MODE
        Me.txtEDateE.NnsMsg = "入力は日付です。"
        Me.txtEDateE.NnsNextFocus = True
        Me.txtEDateE.NnsOnlyChar = ""
        Me.txtEDateE.NnsSelAll = True
        Me.txtEDateE.Nnsﾏｲﾅｽ = False
        Me.txtEDateE.Size = New System.Drawing.Size(123, 26)
        Me.txtEDateE.TabIndex = 1
        Me.txtEDateE.Tag = "24"
        Me.txtEDateE.Text = "0000/00/00"
        Me.txtEDateE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEdateS
        '
        Me.txtEdateS.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtEdateS.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtEdateS.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtEdateS.Location = New System.Drawing.Point(204, 40)
        Me.txtEdateS.MaxLength = 10
        Me.txtEdateS.Name = "txtEdateS"
        Me.txtEdateS.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtEdateS.NnsDecimal = 0
        Me.txtEdateS.NnsDefault = "0"
        Me.txtEdateS.NnsErrValue = False
        Me.txtEdateS.NnsExitCheck = True
        Me.txtEdateS.NnsFormat = ""
        Me.txtEdateS.NnsMaxByte = 10
        Me.txtEdateS.NnsMaxValue = 99999D
        Me.txtEdateS.NnsMinValue = 0D
        Me.txtEdateS.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DATE_MODE
        Me.txtEdateS.NnsMsg = "入力は日付です。"
        Me.txtEdateS.NnsNextFocus = True
        Me.txtEdateS.NnsOnlyChar = ""
        Me.txtEdateS.NnsSelAll = True
        Me.txtEdateS.Nnsﾏｲﾅｽ = False
        Me.txtEdateS.Size = New System.Drawing.Size(123, 26)
        Me.txtEdateS.TabIndex = 0
        Me.txtEdateS.Tag = "23"
        Me.txtEdateS.Text = "0000/00/00"
        Me.txtEdateS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(46, 180)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(154, 26)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = "限度 :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(46, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(154, 26)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "手打ち倍率変更 :"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(46, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(154, 26)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "特別加算 :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(46, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(154, 26)
        Me.Label3.TabIndex = 12
        Me.Label3.Text = "倍セール :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(46, 68)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(154, 26)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "ポイント換算 :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEDate
        '
        Me.lblEDate.BackColor = System.Drawing.Color.Transparent
        Me.lblEDate.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblEDate.Location = New System.Drawing.Point(46, 40)
        Me.lblEDate.Name = "lblEDate"
        Me.lblEDate.Size = New System.Drawing.Size(154, 26)
        Me.lblEDate.TabIndex = 10
        Me.lblEDate.Text = "期間*:"
        Me.lblEDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label18)
        Me.GroupBox2.Controls.Add(Me.txtTBAISU)
        Me.GroupBox2.Controls.Add(Me.Label19)
        Me.GroupBox2.Controls.Add(Me.txtPOINTP)
        Me.GroupBox2.Controls.Add(Me.Label20)
        Me.GroupBox2.Controls.Add(Me.txtPOINTK)
        Me.GroupBox2.Controls.Add(Me.txtHDATE)
        Me.GroupBox2.Controls.Add(Me.Label25)
        Me.GroupBox2.Controls.Add(Me.Label26)
        Me.GroupBox2.Controls.Add(Me.Label27)
        Me.GroupBox2.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(342, 398)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(558, 168)
        Me.GroupBox2.TabIndex = 31
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "通常ポイント設定"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(328, 96)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 26)
        Me.Label18.TabIndex = 22
        Me.Label18.Text = "倍"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTBAISU
        '
        Me.txtTBAISU.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtTBAISU.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtTBAISU.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtTBAISU.Location = New System.Drawing.Point(255, 96)
        Me.txtTBAISU.MaxLength = 3
        Me.txtTBAISU.Name = "txtTBAISU"
        Me.txtTBAISU.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtTBAISU.NnsDecimal = 0
        Me.txtTBAISU.NnsDefault = "0"
        Me.txtTBAISU.NnsErrValue = False
        Me.txtTBAISU.NnsExitCheck = True
        Me.txtTBAISU.NnsFormat = "#,##0"
        Me.txtTBAISU.NnsMaxByte = 3
        Me.txtTBAISU.NnsMaxValue = 999D
        Me.txtTBAISU.NnsMinValue = 0D
        Me.txtTBAISU.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NO_USE_MODE
        Me.txtTBAISU.NnsMsg = "入力は 0-999 です。"
        Me.txtTBAISU.NnsNextFocus = True
        Me.txtTBAISU.NnsOnlyChar = ""
        Me.txtTBAISU.NnsSelAll = True
        Me.txtTBAISU.Nnsﾏｲﾅｽ = False
        Me.txtTBAISU.Size = New System.Drawing.Size(72, 26)
        Me.txtTBAISU.TabIndex = 3
        Me.txtTBAISU.Tag = "22"
        Me.txtTBAISU.Text = "12345"
        Me.txtTBAISU.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(492, 68)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(42, 26)
        Me.Label19.TabIndex = 20
        Me.Label19.Text = "点"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPOINTP
        '
        Me.txtPOINTP.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtPOINTP.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPOINTP.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPOINTP.Location = New System.Drawing.Point(431, 68)
        Me.txtPOINTP.MaxLength = 3
        Me.txtPOINTP.Name = "txtPOINTP"
        Me.txtPOINTP.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtPOINTP.NnsDecimal = 0
        Me.txtPOINTP.NnsDefault = "0"
        Me.txtPOINTP.NnsErrValue = False
        Me.txtPOINTP.NnsExitCheck = True
        Me.txtPOINTP.NnsFormat = "#,##0"
        Me.txtPOINTP.NnsMaxByte = 3
        Me.txtPOINTP.NnsMaxValue = 999D
        Me.txtPOINTP.NnsMinValue = 0D
        Me.txtPOINTP.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NO_USE_MODE
        Me.txtPOINTP.NnsMsg = "入力は 0-999 です。"
        Me.txtPOINTP.NnsNextFocus = True
        Me.txtPOINTP.NnsOnlyChar = ""
        Me.txtPOINTP.NnsSelAll = True
        Me.txtPOINTP.Nnsﾏｲﾅｽ = False
        Me.txtPOINTP.Size = New System.Drawing.Size(62, 26)
        Me.txtPOINTP.TabIndex = 2
        Me.txtPOINTP.Tag = "21"
        Me.txtPOINTP.Text = "12345"
        Me.txtPOINTP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(328, 68)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 26)
        Me.Label20.TabIndex = 18
        Me.Label20.Text = "円→"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPOINTK
        '
        Me.txtPOINTK.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtPOINTK.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtPOINTK.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtPOINTK.Location = New System.Drawing.Point(255, 68)
        Me.txtPOINTK.MaxLength = 5
        Me.txtPOINTK.Name = "txtPOINTK"
        Me.txtPOINTK.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtPOINTK.NnsDecimal = 0
        Me.txtPOINTK.NnsDefault = "0"
        Me.txtPOINTK.NnsErrValue = False
        Me.txtPOINTK.NnsExitCheck = True
        Me.txtPOINTK.NnsFormat = "#,##0"
        Me.txtPOINTK.NnsMaxByte = 5
        Me.txtPOINTK.NnsMaxValue = 99999D
        Me.txtPOINTK.NnsMinValue = 0D
        Me.txtPOINTK.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.NO_USE_MODE
        Me.txtPOINTK.NnsMsg = "入力は 0-99999 です。"
        Me.txtPOINTK.NnsNextFocus = True
        Me.txtPOINTK.NnsOnlyChar = ""
        Me.txtPOINTK.NnsSelAll = True
        Me.txtPOINTK.Nnsﾏｲﾅｽ = False
        Me.txtPOINTK.Size = New System.Drawing.Size(72, 26)
        Me.txtPOINTK.TabIndex = 1
        Me.txtPOINTK.Tag = "20"
        Me.txtPOINTK.Text = "12345"
        Me.txtPOINTK.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtHDATE
        '
        Me.txtHDATE.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtHDATE.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHDATE.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHDATE.Location = New System.Drawing.Point(204, 40)
        Me.txtHDATE.MaxLength = 10
        Me.txtHDATE.Name = "txtHDATE"
        Me.txtHDATE.NnsCharMode = NnsTextBox.NnsTextBox.CHAR_MODE.CHAR_MODE_NUMBER
        Me.txtHDATE.NnsDecimal = 0
        Me.txtHDATE.NnsDefault = "0"
        Me.txtHDATE.NnsErrValue = False
        Me.txtHDATE.NnsExitCheck = True
        Me.txtHDATE.NnsFormat = ""
        Me.txtHDATE.NnsMaxByte = 10
        Me.txtHDATE.NnsMaxValue = 99999D
        Me.txtHDATE.NnsMinValue = 0D
        Me.txtHDATE.NnsMode = NnsTextBox.NnsTextBox.USE_MODE.DATE_MODE
        Me.txtHDATE.NnsMsg = "入力は日付です。"
        Me.txtHDATE.NnsNextFocus = True
        Me.txtHDATE.NnsOnlyChar = ""
        Me.txtHDATE.NnsSelAll = True
        Me.txtHDATE.Nnsﾏｲﾅｽ = False
        Me.txtHDATE.Size = New System.Drawing.Size(123, 26)
        Me.txtHDATE.TabIndex = 0
        Me.txtHDATE.Tag = "19"
        Me.txtHDATE.Text = "0000/00/00"
        Me.txtHDATE.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(46, 96)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(154, 26)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "倍セール :"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(46, 68)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(154, 26)
        Me.Label26.TabIndex = 11
        Me.Label26.Text = "ポイント換算 :"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(46, 40)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(154, 26)
        Me.Label27.TabIndex = 10
        Me.Label27.Text = "変更日付*:"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'mFrmH7630DK
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1013, 713)
        Me.ControlBox = False
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.lbl処理区分)
        Me.Controls.Add(Me.CntHP)
        Me.Controls.Add(Me.lblTenpoNM)
        Me.Controls.Add(Me.lblMemo1)
        Me.Controls.Add(Me.lblTenpo)
        Me.Controls.Add(Me.txtTenpo)
        Me.Controls.Add(Me.CntFP)
        Me.Controls.Add(Me.GroupBox1)
        Me.KeyPreview = True
        Me.Name = "mFrmH7630DK"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = ""
        Me.Text = "H7630DKメーカメンテナンス"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CntFP As cntFkeyPanel.cntFkeyPanel
    Private WithEvents txtTenpo As NnsTextBox.NnsTextBox
    Friend WithEvents lblTenpo As System.Windows.Forms.Label
    Friend WithEvents lblMemo1 As System.Windows.Forms.Label
    Friend WithEvents CntHP As cntHaedPanel.cntHeadPanel
    Friend WithEvents lbl処理区分 As System.Windows.Forms.Label
    Friend WithEvents lblTenpoNM As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Private WithEvents txtBAISUGEND As NnsTextBox.NnsTextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Private WithEvents txtTBAISUFLG As NnsTextBox.NnsTextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Private WithEvents txtPKASANP As NnsTextBox.NnsTextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Private WithEvents txtPKASANK As NnsTextBox.NnsTextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Private WithEvents txtPBAISU As NnsTextBox.NnsTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Private WithEvents txtPTENSUP As NnsTextBox.NnsTextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents txtPTENSUK As NnsTextBox.NnsTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Private WithEvents txtEDateE As NnsTextBox.NnsTextBox
    Private WithEvents txtEdateS As NnsTextBox.NnsTextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblEDate As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Private WithEvents txtTBAISU As NnsTextBox.NnsTextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Private WithEvents txtPOINTP As NnsTextBox.NnsTextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Private WithEvents txtPOINTK As NnsTextBox.NnsTextBox
    Private WithEvents txtHDATE As NnsTextBox.NnsTextBox
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
End Class
