<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemo
    Inherits System.Windows.Forms.Form

    'Form은 Dispose를 재정의하여 구성 요소 목록을 정리합니다.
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

    'Windows Form 디자이너에 필요합니다.
    Private components As System.ComponentModel.IContainer

    '참고: 다음 프로시저는 Windows Form 디자이너에 필요합니다.
    '수정하려면 Windows Form 디자이너를 사용하십시오.  
    '코드 편집기를 사용하여 수정하지 마십시오.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemo))
        Me.PnlTitle = New System.Windows.Forms.Panel()
        Me.lblTitle = New DevComponents.DotNetBar.LabelX()
        Me.cmdSet = New DevComponents.DotNetBar.ButtonX()
        Me.cmdFont = New DevComponents.DotNetBar.ButtonX()
        Me.cmdTopMost = New DevComponents.DotNetBar.ButtonX()
        Me.cmdFold = New DevComponents.DotNetBar.ButtonX()
        Me.cmdAddMemo = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.txt_Memo = New DevComponents.DotNetBar.Controls.RichTextBoxEx()
        Me.PnlSet = New System.Windows.Forms.Panel()
        Me.cpbtn_memo = New DevComponents.DotNetBar.ColorPickerButton()
        Me.cpbtn_title = New DevComponents.DotNetBar.ColorPickerButton()
        Me.BtnOk = New DevComponents.DotNetBar.ButtonX()
        Me.BtnCancel = New DevComponents.DotNetBar.ButtonX()
        Me.TxtTitle = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.PnlFont = New System.Windows.Forms.Panel()
        Me.cpbtn_Font = New DevComponents.DotNetBar.ColorPickerButton()
        Me.btn_Font_S = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Font_U = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Font_I = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Font_B = New DevComponents.DotNetBar.ButtonX()
        Me.PnlTextSet = New System.Windows.Forms.Panel()
        Me.cmbFontStyle = New DevComponents.DotNetBar.Controls.ComboBoxEx()
        Me.iiFontSize = New DevComponents.Editors.IntegerInput()
        Me.ImageListBtn = New System.Windows.Forms.ImageList(Me.components)
        Me.PnlTop = New System.Windows.Forms.Panel()
        Me.PnlTitle.SuspendLayout()
        Me.PnlSet.SuspendLayout()
        Me.PnlFont.SuspendLayout()
        Me.PnlTextSet.SuspendLayout()
        CType(Me.iiFontSize, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PnlTop.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlTitle
        '
        Me.PnlTitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.PnlTitle.Controls.Add(Me.lblTitle)
        Me.PnlTitle.Controls.Add(Me.cmdSet)
        Me.PnlTitle.Controls.Add(Me.cmdFont)
        Me.PnlTitle.Controls.Add(Me.cmdTopMost)
        Me.PnlTitle.Controls.Add(Me.cmdFold)
        Me.PnlTitle.Controls.Add(Me.cmdAddMemo)
        Me.PnlTitle.Controls.Add(Me.cmdExit)
        Me.PnlTitle.Location = New System.Drawing.Point(0, 0)
        Me.PnlTitle.Name = "PnlTitle"
        Me.PnlTitle.Size = New System.Drawing.Size(450, 25)
        Me.PnlTitle.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.BackColor = System.Drawing.Color.Transparent
        Me.lblTitle.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.lblTitle.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTitle.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(22, 0)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(303, 25)
        Me.lblTitle.TabIndex = 320
        '
        'cmdSet
        '
        Me.cmdSet.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSet.BackColor = System.Drawing.Color.Transparent
        Me.cmdSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdSet.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdSet.CustomColorName = "MyColors1"
        Me.cmdSet.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdSet.EnableMarkup = False
        Me.cmdSet.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.cmdSet.Image = Global.pelvoZo.My.Resources.Resources.titleSet_00
        Me.cmdSet.Location = New System.Drawing.Point(325, 0)
        Me.cmdSet.Name = "cmdSet"
        Me.cmdSet.Size = New System.Drawing.Size(25, 25)
        Me.cmdSet.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cmdSet.SubItemsExpandWidth = 0
        Me.cmdSet.SymbolColor = System.Drawing.Color.Black
        Me.cmdSet.SymbolSize = 15.0!
        Me.cmdSet.TabIndex = 322
        Me.cmdSet.Tag = "0"
        Me.cmdSet.Tooltip = "제목, 메모색상 설정"
        '
        'cmdFont
        '
        Me.cmdFont.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdFont.BackColor = System.Drawing.Color.Transparent
        Me.cmdFont.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdFont.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdFont.CustomColorName = "MyColors1"
        Me.cmdFont.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdFont.EnableMarkup = False
        Me.cmdFont.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.cmdFont.Image = Global.pelvoZo.My.Resources.Resources.FontSet_00
        Me.cmdFont.Location = New System.Drawing.Point(350, 0)
        Me.cmdFont.Name = "cmdFont"
        Me.cmdFont.Size = New System.Drawing.Size(25, 25)
        Me.cmdFont.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cmdFont.SubItemsExpandWidth = 0
        Me.cmdFont.SymbolColor = System.Drawing.Color.Black
        Me.cmdFont.SymbolSize = 15.0!
        Me.cmdFont.TabIndex = 319
        Me.cmdFont.Tag = "0"
        Me.cmdFont.Tooltip = "글꼴 설정"
        '
        'cmdTopMost
        '
        Me.cmdTopMost.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdTopMost.BackColor = System.Drawing.Color.Transparent
        Me.cmdTopMost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdTopMost.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdTopMost.CustomColorName = "MyColors1"
        Me.cmdTopMost.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdTopMost.EnableMarkup = False
        Me.cmdTopMost.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.cmdTopMost.Image = Global.pelvoZo.My.Resources.Resources.thumbtack_00
        Me.cmdTopMost.Location = New System.Drawing.Point(375, 0)
        Me.cmdTopMost.Name = "cmdTopMost"
        Me.cmdTopMost.Size = New System.Drawing.Size(25, 25)
        Me.cmdTopMost.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdTopMost.SubItemsExpandWidth = 0
        Me.cmdTopMost.SymbolColor = System.Drawing.Color.Black
        Me.cmdTopMost.SymbolSize = 15.0!
        Me.cmdTopMost.TabIndex = 318
        Me.cmdTopMost.Tag = "0"
        Me.cmdTopMost.Tooltip = "항상위에"
        '
        'cmdFold
        '
        Me.cmdFold.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdFold.BackColor = System.Drawing.Color.Transparent
        Me.cmdFold.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdFold.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdFold.CustomColorName = "MyColors1"
        Me.cmdFold.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdFold.EnableMarkup = False
        Me.cmdFold.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.cmdFold.Image = Global.pelvoZo.My.Resources.Resources.fold_00
        Me.cmdFold.Location = New System.Drawing.Point(400, 0)
        Me.cmdFold.Name = "cmdFold"
        Me.cmdFold.Size = New System.Drawing.Size(25, 25)
        Me.cmdFold.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdFold.SubItemsExpandWidth = 0
        Me.cmdFold.SymbolColor = System.Drawing.Color.Black
        Me.cmdFold.SymbolSize = 15.0!
        Me.cmdFold.TabIndex = 317
        Me.cmdFold.Tag = "0"
        Me.cmdFold.Tooltip = "접기"
        '
        'cmdAddMemo
        '
        Me.cmdAddMemo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdAddMemo.BackColor = System.Drawing.Color.Transparent
        Me.cmdAddMemo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdAddMemo.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdAddMemo.CustomColorName = "MyColors1"
        Me.cmdAddMemo.Dock = System.Windows.Forms.DockStyle.Left
        Me.cmdAddMemo.EnableMarkup = False
        Me.cmdAddMemo.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.cmdAddMemo.Image = Global.pelvoZo.My.Resources.Resources.Plus_00
        Me.cmdAddMemo.Location = New System.Drawing.Point(0, 0)
        Me.cmdAddMemo.Name = "cmdAddMemo"
        Me.cmdAddMemo.Size = New System.Drawing.Size(22, 25)
        Me.cmdAddMemo.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdAddMemo.SubItemsExpandWidth = 0
        Me.cmdAddMemo.SymbolColor = System.Drawing.Color.Black
        Me.cmdAddMemo.SymbolSet = DevComponents.DotNetBar.eSymbolSet.Material
        Me.cmdAddMemo.SymbolSize = 18.0!
        Me.cmdAddMemo.TabIndex = 315
        Me.cmdAddMemo.Tooltip = "새메모"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.BackColor = System.Drawing.Color.Transparent
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cmdExit.CustomColorName = "MyColors1"
        Me.cmdExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdExit.EnableMarkup = False
        Me.cmdExit.Font = New System.Drawing.Font("굴림", 9.0!)
        Me.cmdExit.Image = Global.pelvoZo.My.Resources.Resources.x_00
        Me.cmdExit.Location = New System.Drawing.Point(425, 0)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(25, 25)
        Me.cmdExit.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.cmdExit.SubItemsExpandWidth = 0
        Me.cmdExit.SymbolColor = System.Drawing.Color.Black
        Me.cmdExit.SymbolSize = 15.0!
        Me.cmdExit.TabIndex = 321
        Me.cmdExit.Tooltip = "창닫기"
        '
        'txt_Memo
        '
        Me.txt_Memo.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txt_Memo.BackColorRichTextBox = System.Drawing.Color.White
        '
        '
        '
        Me.txt_Memo.BackgroundStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txt_Memo.BackgroundStyle.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(92, Byte), Integer))
        Me.txt_Memo.BackgroundStyle.BorderColor = System.Drawing.Color.White
        Me.txt_Memo.BackgroundStyle.Class = "RichTextBoxBorder"
        Me.txt_Memo.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.txt_Memo.Location = New System.Drawing.Point(3, 26)
        Me.txt_Memo.Name = "txt_Memo"
        Me.txt_Memo.Rtf = "{\rtf1\ansi\ansicpg949\deff0\nouicompat\deflang1033\deflangfe1042{\fonttbl{\f0\fni" &
    "l\fcharset129 \'b1\'bc\'b8\'b2;}}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "{\*\generator Riched20 10.0.19041}\viewkind4\uc1" &
    " " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "\pard\f0\fs18\lang1042\par" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "}" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.txt_Memo.Size = New System.Drawing.Size(444, 319)
        Me.txt_Memo.TabIndex = 14
        '
        'PnlSet
        '
        Me.PnlSet.BackColor = System.Drawing.SystemColors.Window
        Me.PnlSet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlSet.Controls.Add(Me.cpbtn_memo)
        Me.PnlSet.Controls.Add(Me.cpbtn_title)
        Me.PnlSet.Controls.Add(Me.BtnOk)
        Me.PnlSet.Controls.Add(Me.BtnCancel)
        Me.PnlSet.Controls.Add(Me.TxtTitle)
        Me.PnlSet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlSet.Location = New System.Drawing.Point(0, 27)
        Me.PnlSet.Name = "PnlSet"
        Me.PnlSet.Size = New System.Drawing.Size(448, 52)
        Me.PnlSet.TabIndex = 16
        Me.PnlSet.Visible = False
        '
        'cpbtn_memo
        '
        Me.cpbtn_memo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cpbtn_memo.AutoExpandOnClick = True
        Me.cpbtn_memo.BackColor = System.Drawing.SystemColors.Window
        Me.cpbtn_memo.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cpbtn_memo.Dock = System.Windows.Forms.DockStyle.Left
        Me.cpbtn_memo.Image = CType(resources.GetObject("cpbtn_memo.Image"), System.Drawing.Image)
        Me.cpbtn_memo.Location = New System.Drawing.Point(98, 22)
        Me.cpbtn_memo.Name = "cpbtn_memo"
        Me.cpbtn_memo.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.cpbtn_memo.Size = New System.Drawing.Size(98, 28)
        Me.cpbtn_memo.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cpbtn_memo.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF1FB)
        Me.cpbtn_memo.SymbolSize = 12.0!
        Me.cpbtn_memo.TabIndex = 19
        Me.cpbtn_memo.Text = "메모 색상"
        '
        'cpbtn_title
        '
        Me.cpbtn_title.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cpbtn_title.AutoExpandOnClick = True
        Me.cpbtn_title.BackColor = System.Drawing.SystemColors.Window
        Me.cpbtn_title.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cpbtn_title.Dock = System.Windows.Forms.DockStyle.Left
        Me.cpbtn_title.Image = CType(resources.GetObject("cpbtn_title.Image"), System.Drawing.Image)
        Me.cpbtn_title.Location = New System.Drawing.Point(0, 22)
        Me.cpbtn_title.Name = "cpbtn_title"
        Me.cpbtn_title.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.cpbtn_title.Size = New System.Drawing.Size(98, 28)
        Me.cpbtn_title.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cpbtn_title.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF1FB)
        Me.cpbtn_title.SymbolSize = 12.0!
        Me.cpbtn_title.TabIndex = 20
        Me.cpbtn_title.Text = "제목 색상"
        '
        'BtnOk
        '
        Me.BtnOk.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnOk.BackColor = System.Drawing.SystemColors.Window
        Me.BtnOk.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BtnOk.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnOk.Location = New System.Drawing.Point(318, 22)
        Me.BtnOk.Name = "BtnOk"
        Me.BtnOk.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.BtnOk.Size = New System.Drawing.Size(64, 28)
        Me.BtnOk.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.BtnOk.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0C7)
        Me.BtnOk.SymbolSize = 13.0!
        Me.BtnOk.TabIndex = 10
        Me.BtnOk.Text = "확인"
        '
        'BtnCancel
        '
        Me.BtnCancel.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.BtnCancel.BackColor = System.Drawing.SystemColors.Window
        Me.BtnCancel.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.BtnCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.BtnCancel.Location = New System.Drawing.Point(382, 22)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Shape = New DevComponents.DotNetBar.RoundRectangleShapeDescriptor()
        Me.BtnCancel.Size = New System.Drawing.Size(64, 28)
        Me.BtnCancel.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.BtnCancel.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF01E)
        Me.BtnCancel.SymbolSize = 13.0!
        Me.BtnCancel.TabIndex = 18
        Me.BtnCancel.Text = "취소"
        '
        'TxtTitle
        '
        '
        '
        '
        Me.TxtTitle.Border.Class = "TextBoxBorder"
        Me.TxtTitle.Border.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.TxtTitle.BackColor = System.Drawing.Color.White
        Me.TxtTitle.Dock = System.Windows.Forms.DockStyle.Top
        Me.TxtTitle.Font = New System.Drawing.Font("굴림", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(129, Byte))
        Me.TxtTitle.Location = New System.Drawing.Point(0, 0)
        Me.TxtTitle.MaxLength = 50
        Me.TxtTitle.Name = "TxtTitle"
        Me.TxtTitle.PreventEnterBeep = True
        Me.TxtTitle.Size = New System.Drawing.Size(446, 22)
        Me.TxtTitle.TabIndex = 17
        Me.TxtTitle.WatermarkText = "제목을 입력해 주세요. (50자 이내)"
        '
        'PnlFont
        '
        Me.PnlFont.BackColor = System.Drawing.SystemColors.Window
        Me.PnlFont.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PnlFont.Controls.Add(Me.cpbtn_Font)
        Me.PnlFont.Controls.Add(Me.btn_Font_S)
        Me.PnlFont.Controls.Add(Me.btn_Font_U)
        Me.PnlFont.Controls.Add(Me.btn_Font_I)
        Me.PnlFont.Controls.Add(Me.btn_Font_B)
        Me.PnlFont.Controls.Add(Me.PnlTextSet)
        Me.PnlFont.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlFont.Location = New System.Drawing.Point(0, 0)
        Me.PnlFont.Name = "PnlFont"
        Me.PnlFont.Size = New System.Drawing.Size(448, 27)
        Me.PnlFont.TabIndex = 15
        Me.PnlFont.Visible = False
        '
        'cpbtn_Font
        '
        Me.cpbtn_Font.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cpbtn_Font.AutoExpandOnClick = True
        Me.cpbtn_Font.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.cpbtn_Font.Dock = System.Windows.Forms.DockStyle.Left
        Me.cpbtn_Font.Image = CType(resources.GetObject("cpbtn_Font.Image"), System.Drawing.Image)
        Me.cpbtn_Font.Location = New System.Drawing.Point(295, 0)
        Me.cpbtn_Font.Name = "cpbtn_Font"
        Me.cpbtn_Font.SelectedColorImageRectangle = New System.Drawing.Rectangle(2, 2, 12, 12)
        Me.cpbtn_Font.Size = New System.Drawing.Size(40, 25)
        Me.cpbtn_Font.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cpbtn_Font.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF1FC)
        Me.cpbtn_Font.SymbolSize = 12.0!
        Me.cpbtn_Font.TabIndex = 16
        '
        'btn_Font_S
        '
        Me.btn_Font_S.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Font_S.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btn_Font_S.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_Font_S.Location = New System.Drawing.Point(270, 0)
        Me.btn_Font_S.Name = "btn_Font_S"
        Me.btn_Font_S.Size = New System.Drawing.Size(25, 25)
        Me.btn_Font_S.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_Font_S.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0CC)
        Me.btn_Font_S.SymbolSize = 12.0!
        Me.btn_Font_S.TabIndex = 15
        '
        'btn_Font_U
        '
        Me.btn_Font_U.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Font_U.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btn_Font_U.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_Font_U.Location = New System.Drawing.Point(245, 0)
        Me.btn_Font_U.Name = "btn_Font_U"
        Me.btn_Font_U.Size = New System.Drawing.Size(25, 25)
        Me.btn_Font_U.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_Font_U.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF0CD)
        Me.btn_Font_U.SymbolSize = 12.0!
        Me.btn_Font_U.TabIndex = 14
        '
        'btn_Font_I
        '
        Me.btn_Font_I.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Font_I.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btn_Font_I.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_Font_I.Location = New System.Drawing.Point(220, 0)
        Me.btn_Font_I.Name = "btn_Font_I"
        Me.btn_Font_I.Size = New System.Drawing.Size(25, 25)
        Me.btn_Font_I.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_Font_I.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF033)
        Me.btn_Font_I.SymbolSize = 12.0!
        Me.btn_Font_I.TabIndex = 13
        '
        'btn_Font_B
        '
        Me.btn_Font_B.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btn_Font_B.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btn_Font_B.Dock = System.Windows.Forms.DockStyle.Left
        Me.btn_Font_B.Location = New System.Drawing.Point(195, 0)
        Me.btn_Font_B.Name = "btn_Font_B"
        Me.btn_Font_B.Size = New System.Drawing.Size(25, 25)
        Me.btn_Font_B.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.btn_Font_B.Symbol = Global.Microsoft.VisualBasic.ChrW(&HF032)
        Me.btn_Font_B.SymbolSize = 12.0!
        Me.btn_Font_B.TabIndex = 12
        '
        'PnlTextSet
        '
        Me.PnlTextSet.Controls.Add(Me.cmbFontStyle)
        Me.PnlTextSet.Controls.Add(Me.iiFontSize)
        Me.PnlTextSet.Dock = System.Windows.Forms.DockStyle.Left
        Me.PnlTextSet.Location = New System.Drawing.Point(0, 0)
        Me.PnlTextSet.Name = "PnlTextSet"
        Me.PnlTextSet.Size = New System.Drawing.Size(195, 25)
        Me.PnlTextSet.TabIndex = 11
        '
        'cmbFontStyle
        '
        Me.cmbFontStyle.DisplayMember = "Text"
        Me.cmbFontStyle.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.cmbFontStyle.FormattingEnabled = True
        Me.cmbFontStyle.ItemHeight = 15
        Me.cmbFontStyle.Location = New System.Drawing.Point(5, 2)
        Me.cmbFontStyle.Name = "cmbFontStyle"
        Me.cmbFontStyle.Size = New System.Drawing.Size(132, 21)
        Me.cmbFontStyle.Style = DevComponents.DotNetBar.eDotNetBarStyle.VS2005
        Me.cmbFontStyle.TabIndex = 4
        '
        'iiFontSize
        '
        '
        '
        '
        Me.iiFontSize.BackgroundStyle.Class = "DateTimeInputBackground"
        Me.iiFontSize.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.iiFontSize.ButtonFreeText.Shortcut = DevComponents.DotNetBar.eShortcut.F2
        Me.iiFontSize.Location = New System.Drawing.Point(140, 2)
        Me.iiFontSize.MaxValue = 100
        Me.iiFontSize.MinValue = 1
        Me.iiFontSize.Name = "iiFontSize"
        Me.iiFontSize.ShowUpDown = True
        Me.iiFontSize.Size = New System.Drawing.Size(52, 21)
        Me.iiFontSize.TabIndex = 5
        Me.iiFontSize.Value = 9
        '
        'ImageListBtn
        '
        Me.ImageListBtn.ImageStream = CType(resources.GetObject("ImageListBtn.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListBtn.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListBtn.Images.SetKeyName(0, "-_00.png")
        Me.ImageListBtn.Images.SetKeyName(1, "-_01.png")
        Me.ImageListBtn.Images.SetKeyName(2, "menu_00.png")
        Me.ImageListBtn.Images.SetKeyName(3, "menu_01.png")
        Me.ImageListBtn.Images.SetKeyName(4, "Plus_00.png")
        Me.ImageListBtn.Images.SetKeyName(5, "Plus_01.png")
        Me.ImageListBtn.Images.SetKeyName(6, "thumbtack_00.png")
        Me.ImageListBtn.Images.SetKeyName(7, "thumbtack_01.png")
        Me.ImageListBtn.Images.SetKeyName(8, "x_00.png")
        Me.ImageListBtn.Images.SetKeyName(9, "x_01.png")
        '
        'PnlTop
        '
        Me.PnlTop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlTop.BackColor = System.Drawing.SystemColors.Window
        Me.PnlTop.Controls.Add(Me.PnlSet)
        Me.PnlTop.Controls.Add(Me.PnlFont)
        Me.PnlTop.Location = New System.Drawing.Point(1, 25)
        Me.PnlTop.Name = "PnlTop"
        Me.PnlTop.Size = New System.Drawing.Size(448, 79)
        Me.PnlTop.TabIndex = 17
        Me.PnlTop.Visible = False
        '
        'frmMemo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(450, 350)
        Me.ControlBox = False
        Me.Controls.Add(Me.PnlTop)
        Me.Controls.Add(Me.txt_Memo)
        Me.Controls.Add(Me.PnlTitle)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMemo"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.PnlTitle.ResumeLayout(False)
        Me.PnlSet.ResumeLayout(False)
        Me.PnlFont.ResumeLayout(False)
        Me.PnlTextSet.ResumeLayout(False)
        CType(Me.iiFontSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PnlTop.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PnlTitle As Panel
    Friend WithEvents txt_Memo As DevComponents.DotNetBar.Controls.RichTextBoxEx
    Friend WithEvents lblTitle As DevComponents.DotNetBar.LabelX
    Friend WithEvents cmdFont As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdTopMost As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdFold As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdAddMemo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PnlSet As Panel
    Friend WithEvents TxtTitle As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents PnlFont As Panel
    Friend WithEvents cpbtn_Font As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents btn_Font_S As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Font_U As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Font_I As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Font_B As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PnlTextSet As Panel
    Friend WithEvents cmbFontStyle As DevComponents.DotNetBar.Controls.ComboBoxEx
    Friend WithEvents iiFontSize As DevComponents.Editors.IntegerInput
    Friend WithEvents cpbtn_memo As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents BtnOk As DevComponents.DotNetBar.ButtonX
    Friend WithEvents BtnCancel As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ImageListBtn As ImageList
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cmdSet As DevComponents.DotNetBar.ButtonX
    Friend WithEvents cpbtn_title As DevComponents.DotNetBar.ColorPickerButton
    Friend WithEvents PnlTop As Panel
End Class
