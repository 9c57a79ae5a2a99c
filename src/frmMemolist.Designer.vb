<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMemolist
    Inherits DevComponents.DotNetBar.OfficeForm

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
        Dim FlatFocusIndicatorRenderer2 As FarPoint.Win.Spread.FlatFocusIndicatorRenderer = New FarPoint.Win.Spread.FlatFocusIndicatorRenderer()
        Dim FlatScrollBarRenderer2 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim FlatScrollBarRenderer1 As FarPoint.Win.Spread.FlatScrollBarRenderer = New FarPoint.Win.Spread.FlatScrollBarRenderer()
        Dim ImageCellType1 As FarPoint.Win.Spread.CellType.ImageCellType = New FarPoint.Win.Spread.CellType.ImageCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMemolist))
        Me.PnlMenu = New System.Windows.Forms.Panel()
        Me.cmdRefresh = New DevComponents.DotNetBar.ButtonX()
        Me.cmdNewMemo = New DevComponents.DotNetBar.ButtonX()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ChkGubun = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.cmdSetting = New DevComponents.DotNetBar.ButtonX()
        Me.cmdExit = New DevComponents.DotNetBar.ButtonX()
        Me.ChkSet = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.Splitter2 = New System.Windows.Forms.Splitter()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.PnlSetting = New System.Windows.Forms.Panel()
        Me.TxtTextSearch = New System.Windows.Forms.TextBox()
        Me.TxtTitleSearch = New System.Windows.Forms.TextBox()
        Me.SprMemolist = New FarPoint.Win.Spread.FpSpread()
        Me.SprMemolist_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Splitter3 = New System.Windows.Forms.Splitter()
        Me.CmsMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmShow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmHide = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDC = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmBokwon = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmPositionClear = New System.Windows.Forms.ToolStripMenuItem()
        Me.PnlMenu.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.PnlSetting.SuspendLayout()
        CType(Me.SprMemolist, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SprMemolist_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CmsMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'PnlMenu
        '
        Me.PnlMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.PnlMenu.Controls.Add(Me.cmdRefresh)
        Me.PnlMenu.Controls.Add(Me.cmdNewMemo)
        Me.PnlMenu.Controls.Add(Me.Panel4)
        Me.PnlMenu.Controls.Add(Me.cmdSetting)
        Me.PnlMenu.Controls.Add(Me.cmdExit)
        Me.PnlMenu.Dock = System.Windows.Forms.DockStyle.Top
        Me.PnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.PnlMenu.Name = "PnlMenu"
        Me.PnlMenu.Size = New System.Drawing.Size(625, 31)
        Me.PnlMenu.TabIndex = 0
        '
        'cmdRefresh
        '
        Me.cmdRefresh.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdRefresh.BackColor = System.Drawing.Color.Transparent
        Me.cmdRefresh.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdRefresh.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdRefresh.CustomColorName = "MyColors1"
        Me.cmdRefresh.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdRefresh.EnableMarkup = False
        Me.cmdRefresh.Location = New System.Drawing.Point(329, 0)
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(86, 31)
        Me.cmdRefresh.Style = CType(7, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.cmdRefresh.SubItemsExpandWidth = 0
        Me.cmdRefresh.Symbol = ChrW(&HF01E)
        Me.cmdRefresh.SymbolColor = System.Drawing.Color.Orange
        Me.cmdRefresh.SymbolSize = 13.0!
        Me.cmdRefresh.TabIndex = 318
        Me.cmdRefresh.Tag = "0"
        Me.cmdRefresh.Text = "새로고침"
        Me.cmdRefresh.Visible = False
        '
        'cmdNewMemo
        '
        Me.cmdNewMemo.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdNewMemo.BackColor = System.Drawing.Color.Transparent
        Me.cmdNewMemo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdNewMemo.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdNewMemo.CustomColorName = "MyColors1"
        Me.cmdNewMemo.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdNewMemo.EnableMarkup = False
        Me.cmdNewMemo.Location = New System.Drawing.Point(415, 0)
        Me.cmdNewMemo.Name = "cmdNewMemo"
        Me.cmdNewMemo.Size = New System.Drawing.Size(70, 31)
        Me.cmdNewMemo.Style = CType(7, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.cmdNewMemo.SubItemsExpandWidth = 0
        Me.cmdNewMemo.Symbol = ChrW(&HF016)
        Me.cmdNewMemo.SymbolColor = System.Drawing.Color.Orange
        Me.cmdNewMemo.SymbolSize = 13.0!
        Me.cmdNewMemo.TabIndex = 310
        Me.cmdNewMemo.Text = "새메모"
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.ChkGubun)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(147, 31)
        Me.Panel4.TabIndex = 315
        '
        'ChkGubun
        '
        '
        '
        '
        Me.ChkGubun.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChkGubun.Location = New System.Drawing.Point(3, 3)
        Me.ChkGubun.Name = "ChkGubun"
        Me.ChkGubun.Size = New System.Drawing.Size(118, 23)
        Me.ChkGubun.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ChkGubun.TabIndex = 0
        Me.ChkGubun.Text = "메모휴지통 보기"
        '
        'cmdSetting
        '
        Me.cmdSetting.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdSetting.BackColor = System.Drawing.Color.Transparent
        Me.cmdSetting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdSetting.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdSetting.CustomColorName = "MyColors1"
        Me.cmdSetting.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdSetting.EnableMarkup = False
        Me.cmdSetting.Location = New System.Drawing.Point(485, 0)
        Me.cmdSetting.Name = "cmdSetting"
        Me.cmdSetting.Size = New System.Drawing.Size(70, 31)
        Me.cmdSetting.Style = CType(7, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.cmdSetting.SubItemsExpandWidth = 0
        Me.cmdSetting.Symbol = ChrW(&HF013)
        Me.cmdSetting.SymbolColor = System.Drawing.Color.Blue
        Me.cmdSetting.SymbolSize = 13.0!
        Me.cmdSetting.TabIndex = 319
        Me.cmdSetting.Tag = "0"
        Me.cmdSetting.Text = "설정"
        '
        'cmdExit
        '
        Me.cmdExit.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.cmdExit.BackColor = System.Drawing.Color.Transparent
        Me.cmdExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdExit.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.cmdExit.CustomColorName = "MyColors1"
        Me.cmdExit.Dock = System.Windows.Forms.DockStyle.Right
        Me.cmdExit.EnableMarkup = False
        Me.cmdExit.Location = New System.Drawing.Point(555, 0)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(70, 31)
        Me.cmdExit.Style = CType(7, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.cmdExit.SubItemsExpandWidth = 0
        Me.cmdExit.Symbol = ChrW(&HF011)
        Me.cmdExit.SymbolColor = System.Drawing.Color.Red
        Me.cmdExit.SymbolSize = 13.0!
        Me.cmdExit.TabIndex = 316
        Me.cmdExit.Text = "종료"
        '
        'ChkSet
        '
        '
        '
        '
        Me.ChkSet.BackgroundStyle.CornerType = DevComponents.DotNetBar.eCornerType.Square
        Me.ChkSet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ChkSet.Location = New System.Drawing.Point(0, 0)
        Me.ChkSet.Name = "ChkSet"
        Me.ChkSet.Size = New System.Drawing.Size(207, 47)
        Me.ChkSet.Style = CType(9, DevComponents.DotNetBar.eDotNetBarStyle)
        Me.ChkSet.TabIndex = 319
        Me.ChkSet.Text = "다른 PC에도 메모팝업 띄우기"
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Splitter1.Location = New System.Drawing.Point(0, 31)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(625, 1)
        Me.Splitter1.TabIndex = 3
        Me.Splitter1.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.Location = New System.Drawing.Point(0, 32)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(3, 399)
        Me.Splitter2.TabIndex = 4
        Me.Splitter2.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.PnlSetting)
        Me.Panel5.Controls.Add(Me.TxtTextSearch)
        Me.Panel5.Controls.Add(Me.TxtTitleSearch)
        Me.Panel5.Controls.Add(Me.SprMemolist)
        Me.Panel5.Controls.Add(Me.Splitter3)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(3, 32)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(622, 399)
        Me.Panel5.TabIndex = 5
        '
        'PnlSetting
        '
        Me.PnlSetting.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PnlSetting.Controls.Add(Me.ChkSet)
        Me.PnlSetting.Location = New System.Drawing.Point(412, 3)
        Me.PnlSetting.Name = "PnlSetting"
        Me.PnlSetting.Size = New System.Drawing.Size(207, 47)
        Me.PnlSetting.TabIndex = 5
        Me.PnlSetting.Visible = False
        '
        'TxtTextSearch
        '
        Me.TxtTextSearch.Location = New System.Drawing.Point(3, 56)
        Me.TxtTextSearch.Name = "TxtTextSearch"
        Me.TxtTextSearch.Size = New System.Drawing.Size(100, 21)
        Me.TxtTextSearch.TabIndex = 4
        Me.TxtTextSearch.Visible = False
        '
        'TxtTitleSearch
        '
        Me.TxtTitleSearch.Location = New System.Drawing.Point(3, 29)
        Me.TxtTitleSearch.Name = "TxtTitleSearch"
        Me.TxtTitleSearch.Size = New System.Drawing.Size(100, 21)
        Me.TxtTitleSearch.TabIndex = 3
        Me.TxtTitleSearch.Visible = False
        '
        'SprMemolist
        '
        Me.SprMemolist.AccessibleDescription = "FpSpread1, Sheet1, Row 0, Column 0, "
        Me.SprMemolist.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SprMemolist.FocusRenderer = FlatFocusIndicatorRenderer2
        Me.SprMemolist.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.SprMemolist.HorizontalScrollBar.Name = ""
        FlatScrollBarRenderer2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprMemolist.HorizontalScrollBar.Renderer = FlatScrollBarRenderer2
        Me.SprMemolist.HorizontalScrollBar.TabIndex = 143
        Me.SprMemolist.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.SprMemolist.Location = New System.Drawing.Point(0, 0)
        Me.SprMemolist.Margin = New System.Windows.Forms.Padding(0)
        Me.SprMemolist.Name = "SprMemolist"
        Me.SprMemolist.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.SprMemolist_Sheet1})
        Me.SprMemolist.Size = New System.Drawing.Size(622, 396)
        Me.SprMemolist.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Office2016White
        Me.SprMemolist.TabIndex = 2
        Me.SprMemolist.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.SprMemolist.VerticalScrollBar.Name = ""
        FlatScrollBarRenderer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SprMemolist.VerticalScrollBar.Renderer = FlatScrollBarRenderer1
        Me.SprMemolist.VerticalScrollBar.TabIndex = 144
        Me.SprMemolist.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'SprMemolist_Sheet1
        '
        Me.SprMemolist_Sheet1.Reset()
        Me.SprMemolist_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.SprMemolist_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.SprMemolist_Sheet1.ColumnCount = 7
        Me.SprMemolist_Sheet1.RowCount = 0
        Me.SprMemolist_Sheet1.ActiveColumnIndex = -1
        Me.SprMemolist_Sheet1.ActiveRowIndex = -1
        Me.SprMemolist_Sheet1.ColumnFooter.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SprMemolist_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.SprMemolist_Sheet1.ColumnFooter.DefaultStyle.Parent = "ColumnFooterFlatOffice2016White"
        Me.SprMemolist_Sheet1.ColumnFooter.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SprMemolist_Sheet1.ColumnFooterSheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SprMemolist_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.SprMemolist_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerFooterFlatOffice2016White"
        Me.SprMemolist_Sheet1.ColumnFooterSheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SprMemolist_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = " "
        Me.SprMemolist_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Auto"
        Me.SprMemolist_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "제목"
        Me.SprMemolist_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "내용"
        Me.SprMemolist_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "생성일"
        Me.SprMemolist_Sheet1.ColumnHeader.Cells.Get(0, 5).Value = "수정일"
        Me.SprMemolist_Sheet1.ColumnHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SprMemolist_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.SprMemolist_Sheet1.ColumnHeader.DefaultStyle.Parent = "ColumnHeaderFlatOffice2016White"
        Me.SprMemolist_Sheet1.ColumnHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        ImageCellType1.Style = CType(2, FarPoint.Win.RenderStyle)
        ImageCellType1.TransparencyColor = System.Drawing.Color.Empty
        ImageCellType1.TransparencyTolerance = 0
        Me.SprMemolist_Sheet1.Columns.Get(0).CellType = ImageCellType1
        Me.SprMemolist_Sheet1.Columns.Get(0).Label = " "
        Me.SprMemolist_Sheet1.Columns.Get(0).Locked = True
        Me.SprMemolist_Sheet1.Columns.Get(0).Tag = "상태"
        Me.SprMemolist_Sheet1.Columns.Get(0).Width = 22.0!
        Me.SprMemolist_Sheet1.Columns.Get(1).Label = "Auto"
        Me.SprMemolist_Sheet1.Columns.Get(1).Locked = True
        Me.SprMemolist_Sheet1.Columns.Get(1).Tag = "Auto"
        Me.SprMemolist_Sheet1.Columns.Get(1).Visible = False
        Me.SprMemolist_Sheet1.Columns.Get(1).Width = 50.0!
        Me.SprMemolist_Sheet1.Columns.Get(2).Label = "제목"
        Me.SprMemolist_Sheet1.Columns.Get(2).Locked = True
        Me.SprMemolist_Sheet1.Columns.Get(2).Tag = "제목"
        Me.SprMemolist_Sheet1.Columns.Get(2).Width = 200.0!
        Me.SprMemolist_Sheet1.Columns.Get(3).Label = "내용"
        Me.SprMemolist_Sheet1.Columns.Get(3).Locked = True
        Me.SprMemolist_Sheet1.Columns.Get(3).Tag = "내용"
        Me.SprMemolist_Sheet1.Columns.Get(3).Width = 350.0!
        Me.SprMemolist_Sheet1.Columns.Get(4).Label = "생성일"
        Me.SprMemolist_Sheet1.Columns.Get(4).Visible = False
        Me.SprMemolist_Sheet1.Columns.Get(4).Width = 150.0!
        Me.SprMemolist_Sheet1.Columns.Get(5).Label = "수정일"
        Me.SprMemolist_Sheet1.Columns.Get(5).Visible = False
        Me.SprMemolist_Sheet1.Columns.Get(5).Width = 150.0!
        Me.SprMemolist_Sheet1.Columns.Get(6).Visible = False
        Me.SprMemolist_Sheet1.FilterBar.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SprMemolist_Sheet1.FilterBar.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.SprMemolist_Sheet1.FilterBar.DefaultStyle.Parent = "FilterBarFlatOffice2016White"
        Me.SprMemolist_Sheet1.FilterBar.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SprMemolist_Sheet1.FilterBarHeaderStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SprMemolist_Sheet1.FilterBarHeaderStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.SprMemolist_Sheet1.FilterBarHeaderStyle.Parent = "FilterBarHeaderFlatOffice2016White"
        Me.SprMemolist_Sheet1.FilterBarHeaderStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SprMemolist_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ExtendedSelect
        Me.SprMemolist_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.SprMemolist_Sheet1.RowHeader.DefaultStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SprMemolist_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.SprMemolist_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderFlatOffice2016White"
        Me.SprMemolist_Sheet1.RowHeader.DefaultStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.SprMemolist_Sheet1.SelectionPolicy = FarPoint.Win.Spread.Model.SelectionPolicy.MultiRange
        Me.SprMemolist_Sheet1.SelectionUnit = FarPoint.Win.Spread.Model.SelectionUnit.Row
        Me.SprMemolist_Sheet1.SheetCornerStyle.HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.SprMemolist_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.SprMemolist_Sheet1.SheetCornerStyle.Parent = "CornerHeaderFlatOffice2016White"
        Me.SprMemolist_Sheet1.SheetCornerStyle.VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.SprMemolist_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Splitter3
        '
        Me.Splitter3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter3.Location = New System.Drawing.Point(0, 396)
        Me.Splitter3.Name = "Splitter3"
        Me.Splitter3.Size = New System.Drawing.Size(622, 3)
        Me.Splitter3.TabIndex = 1
        Me.Splitter3.TabStop = False
        '
        'CmsMenu
        '
        Me.CmsMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmShow, Me.tsmHide, Me.tsmDC, Me.tsmBokwon, Me.tsmDelete, Me.tsmPositionClear})
        Me.CmsMenu.Name = "CmsMenu"
        Me.CmsMenu.Size = New System.Drawing.Size(167, 136)
        '
        'tsmShow
        '
        Me.tsmShow.Name = "tsmShow"
        Me.tsmShow.Size = New System.Drawing.Size(166, 22)
        Me.tsmShow.Text = "메모 보이기"
        '
        'tsmHide
        '
        Me.tsmHide.Name = "tsmHide"
        Me.tsmHide.Size = New System.Drawing.Size(166, 22)
        Me.tsmHide.Text = "메모 감추기"
        '
        'tsmDC
        '
        Me.tsmDC.Name = "tsmDC"
        Me.tsmDC.Size = New System.Drawing.Size(166, 22)
        Me.tsmDC.Text = "메모 버리기"
        '
        'tsmBokwon
        '
        Me.tsmBokwon.Name = "tsmBokwon"
        Me.tsmBokwon.Size = New System.Drawing.Size(166, 22)
        Me.tsmBokwon.Text = "메모 복원하기"
        Me.tsmBokwon.Visible = False
        '
        'tsmDelete
        '
        Me.tsmDelete.Name = "tsmDelete"
        Me.tsmDelete.Size = New System.Drawing.Size(166, 22)
        Me.tsmDelete.Text = "메모 비우기"
        Me.tsmDelete.Visible = False
        '
        'tsmPositionClear
        '
        Me.tsmPositionClear.Name = "tsmPositionClear"
        Me.tsmPositionClear.Size = New System.Drawing.Size(166, 22)
        Me.tsmPositionClear.Text = "메모 위치 초기화"
        '
        'frmMemolist
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(235, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(625, 431)
        Me.Controls.Add(Me.Panel5)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.PnlMenu)
        Me.DoubleBuffered = True
        Me.EnableGlass = False
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMemolist"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "메모 리스트"
        Me.PnlMenu.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.PnlSetting.ResumeLayout(False)
        CType(Me.SprMemolist, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SprMemolist_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CmsMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PnlMenu As System.Windows.Forms.Panel
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Friend WithEvents cmdNewMemo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel4 As Panel
    Friend WithEvents cmdExit As DevComponents.DotNetBar.ButtonX
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents SprMemolist As FarPoint.Win.Spread.FpSpread
    Friend WithEvents SprMemolist_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents Splitter3 As System.Windows.Forms.Splitter
    Friend WithEvents ChkGubun As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents CmsMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmShow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmHide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmdRefresh As DevComponents.DotNetBar.ButtonX
    Friend WithEvents tsmBokwon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TxtTitleSearch As System.Windows.Forms.TextBox
    Friend WithEvents TxtTextSearch As System.Windows.Forms.TextBox
    Friend WithEvents ChkSet As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents tsmPositionClear As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PnlSetting As System.Windows.Forms.Panel
    Friend WithEvents cmdSetting As DevComponents.DotNetBar.ButtonX
End Class
