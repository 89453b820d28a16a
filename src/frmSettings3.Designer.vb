<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings3
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DefaultFocusIndicatorRenderer1 As FarPoint.Win.Spread.DefaultFocusIndicatorRenderer = New FarPoint.Win.Spread.DefaultFocusIndicatorRenderer()
        Dim DefaultScrollBarRenderer1 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim DefaultScrollBarRenderer3 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sprData = New FarPoint.Win.Spread.FpSpread()
        Me.sprData_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.numtxtMsvrPortP = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtMsvrAddrP = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.numtxtMsvrPortS = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtMsvrAddrS = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtSVRUsrPSW = New System.Windows.Forms.TextBox()
        Me.txtSVRUserID = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtFromADDR = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.sprData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numtxtMsvrPortP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numtxtMsvrPortS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 137)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 15)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Mail Address (To)"
        '
        'sprData
        '
        Me.sprData.AccessibleDescription = "sprPasswd, Sheet1, Row 0, Column 0, "
        Me.sprData.AllowUserZoom = False
        Me.sprData.BackColor = System.Drawing.Color.Transparent
        Me.sprData.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.sprData.ColumnSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.sprData.EditModePermanent = True
        Me.sprData.EditModeReplace = True
        Me.sprData.FocusRenderer = DefaultFocusIndicatorRenderer1
        Me.sprData.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.sprData.HorizontalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprData.HorizontalScrollBar.Name = ""
        Me.sprData.HorizontalScrollBar.Renderer = DefaultScrollBarRenderer1
        Me.sprData.HorizontalScrollBar.TabIndex = 2
        Me.sprData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprData.Location = New System.Drawing.Point(0, 159)
        Me.sprData.Name = "sprData"
        Me.sprData.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.sprData.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Rows
        Me.sprData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprData_Sheet1})
        Me.sprData.Size = New System.Drawing.Size(829, 205)
        Me.sprData.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.sprData.TabIndex = 30
        Me.sprData.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprData.TitleInfo.BackColor = System.Drawing.Color.White
        Me.sprData.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprData.VerticalScrollBar.Name = ""
        Me.sprData.VerticalScrollBar.Renderer = DefaultScrollBarRenderer3
        Me.sprData.VerticalScrollBar.TabIndex = 3
        Me.sprData.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        '
        'sprData_Sheet1
        '
        Me.sprData_Sheet1.Reset()
        Me.sprData_Sheet1.SheetName = "Sheet1"
        Me.sprData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        '設定ウインドウの行列数を定数として記しておく
        Const MAXCOL As Integer = 5
        Const MAXROW As Integer = 1
        Me.sprData_Sheet1.ColumnCount = MAXCOL
        Me.sprData_Sheet1.RowCount = MAXROW
        Me.sprData_Sheet1.AlternatingRows.Get(0).BackColor = System.Drawing.Color.White
        Me.sprData_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprData_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprData_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprData_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprData_Sheet1.ColumnFooter.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprData_Sheet1.ColumnFooter.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ColumnFooterSheetCornerHorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprData_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.sprData_Sheet1.ColumnFooterSheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).CellType = TextCellType6
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).TabStop = False
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Ship Code"
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 1).CellType = TextCellType7
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 1).TabStop = False
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Address [To]"
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 2).CellType = TextCellType5
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 2).TabStop = False
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Address [CC1]"
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).CellType = TextCellType4
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).TabStop = False
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Address [CC2]"
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).CellType = TextCellType3
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).TabStop = False
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Address [CC3]"
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprData_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprData_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprData_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprData_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        Me.sprData_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Gray)
        TextCellType2.MaxLength = 20
        Me.sprData_Sheet1.Columns.Get(0).CellType = TextCellType2
        Me.sprData_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprData_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprData_Sheet1.Columns.Get(0).Label = "Ship Code"
        Me.sprData_Sheet1.Columns.Get(0).Locked = True
        Me.sprData_Sheet1.Columns.Get(0).Resizable = False
        Me.sprData_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.Columns.Get(0).Width = 70.0!
        TextCellType1.MaxLength = 40
        Me.sprData_Sheet1.Columns.Get(1).CellType = TextCellType1
        Me.sprData_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprData_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprData_Sheet1.Columns.Get(1).Label = "Address [To]"
        Me.sprData_Sheet1.Columns.Get(1).Locked = True
        Me.sprData_Sheet1.Columns.Get(1).Resizable = False
        Me.sprData_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.Columns.Get(1).Width = 180.0!
        Me.sprData_Sheet1.Columns.Get(2).CellType = GeneralCellType2
        Me.sprData_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprData_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprData_Sheet1.Columns.Get(2).Label = "Address [CC1]"
        Me.sprData_Sheet1.Columns.Get(2).Locked = True
        Me.sprData_Sheet1.Columns.Get(2).Resizable = False
        Me.sprData_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.Columns.Get(2).VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprData_Sheet1.Columns.Get(2).Width = 180.0!
        Me.sprData_Sheet1.Columns.Get(3).CellType = GeneralCellType1
        Me.sprData_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprData_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprData_Sheet1.Columns.Get(3).Label = "Address [CC2]"
        Me.sprData_Sheet1.Columns.Get(3).Locked = True
        Me.sprData_Sheet1.Columns.Get(3).Resizable = False
        Me.sprData_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.Columns.Get(3).Width = 180.0!
        Me.sprData_Sheet1.Columns.Get(4).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprData_Sheet1.Columns.Get(4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprData_Sheet1.Columns.Get(4).Label = "Address [CC3]"
        Me.sprData_Sheet1.Columns.Get(4).Locked = True
        Me.sprData_Sheet1.Columns.Get(4).Resizable = False
        Me.sprData_Sheet1.Columns.Get(4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.Columns.Get(4).Width = 180.0!
        Me.sprData_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.RowMode
        Me.sprData_Sheet1.Protect = False
        Me.sprData_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.sprData_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprData_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprData_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me.sprData_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprData_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprData_Sheet1.RowHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.Auto
        Me.sprData_Sheet1.RowHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.Rows.Default.Height = 22.0!
        Me.sprData_Sheet1.SheetCornerHorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprData_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprData_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Lowered, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ShowRowSelector = True
        Me.sprData_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(676, 403)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(150, 30)
        Me.btnClose.TabIndex = 29
        Me.btnClose.Text = "Close without Save"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(512, 403)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(150, 30)
        Me.btnSave.TabIndex = 28
        Me.btnSave.Text = "Save and Close"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.numtxtMsvrPortP)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtMsvrAddrP)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.numtxtMsvrPortS)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtMsvrAddrS)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(8, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(431, 124)
        Me.GroupBox1.TabIndex = 34
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Server Information"
        '
        'numtxtMsvrPortP
        '
        Me.numtxtMsvrPortP.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numtxtMsvrPortP.Location = New System.Drawing.Point(184, 96)
        Me.numtxtMsvrPortP.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numtxtMsvrPortP.Name = "numtxtMsvrPortP"
        Me.numtxtMsvrPortP.Size = New System.Drawing.Size(69, 21)
        Me.numtxtMsvrPortP.TabIndex = 26
        Me.numtxtMsvrPortP.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numtxtMsvrPortP.Value = New Decimal(New Integer() {110, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(15, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 15)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Port Number"
        '
        'txtMsvrAddrP
        '
        Me.txtMsvrAddrP.Location = New System.Drawing.Point(183, 73)
        Me.txtMsvrAddrP.Name = "txtMsvrAddrP"
        Me.txtMsvrAddrP.Size = New System.Drawing.Size(238, 21)
        Me.txtMsvrAddrP.TabIndex = 24
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(15, 76)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(145, 15)
        Me.Label5.TabIndex = 23
        Me.Label5.Text = "Recv Mail Server (POP3)"
        '
        'numtxtMsvrPortS
        '
        Me.numtxtMsvrPortS.Increment = New Decimal(New Integer() {0, 0, 0, 0})
        Me.numtxtMsvrPortS.Location = New System.Drawing.Point(184, 46)
        Me.numtxtMsvrPortS.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.numtxtMsvrPortS.Name = "numtxtMsvrPortS"
        Me.numtxtMsvrPortS.Size = New System.Drawing.Size(69, 21)
        Me.numtxtMsvrPortS.TabIndex = 22
        Me.numtxtMsvrPortS.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.numtxtMsvrPortS.Value = New Decimal(New Integer() {587, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(15, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 15)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Port Number"
        '
        'txtMsvrAddrS
        '
        Me.txtMsvrAddrS.Location = New System.Drawing.Point(183, 23)
        Me.txtMsvrAddrS.Name = "txtMsvrAddrS"
        Me.txtMsvrAddrS.Size = New System.Drawing.Size(238, 21)
        Me.txtMsvrAddrS.TabIndex = 2
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(15, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(147, 15)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Send Mail Server (SMTP)"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtSVRUsrPSW)
        Me.GroupBox2.Controls.Add(Me.txtSVRUserID)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(445, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(372, 72)
        Me.GroupBox2.TabIndex = 35
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Server Logon Information"
        '
        'txtSVRUsrPSW
        '
        Me.txtSVRUsrPSW.Location = New System.Drawing.Point(109, 45)
        Me.txtSVRUsrPSW.Name = "txtSVRUsrPSW"
        Me.txtSVRUsrPSW.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtSVRUsrPSW.Size = New System.Drawing.Size(254, 21)
        Me.txtSVRUsrPSW.TabIndex = 5
        '
        'txtSVRUserID
        '
        Me.txtSVRUserID.Location = New System.Drawing.Point(109, 21)
        Me.txtSVRUserID.Name = "txtSVRUserID"
        Me.txtSVRUserID.Size = New System.Drawing.Size(254, 21)
        Me.txtSVRUserID.TabIndex = 4
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(15, 48)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(65, 15)
        Me.Label14.TabIndex = 2
        Me.Label14.Text = "Password"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(15, 24)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(84, 15)
        Me.Label13.TabIndex = 0
        Me.Label13.Text = "User Account"
        '
        'txtFromADDR
        '
        Me.txtFromADDR.Location = New System.Drawing.Point(448, 104)
        Me.txtFromADDR.Name = "txtFromADDR"
        Me.txtFromADDR.Size = New System.Drawing.Size(358, 21)
        Me.txtFromADDR.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(445, 87)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(127, 15)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Mail Address (From)  "
        '
        'frmSettings3
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(829, 438)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtFromADDR)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.sprData)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings3"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " [Setting of E-mail]"
        CType(Me.sprData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numtxtMsvrPortP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numtxtMsvrPortS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private WithEvents sprData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprData_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents numtxtMsvrPortS As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtMsvrAddrS As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtSVRUsrPSW As System.Windows.Forms.TextBox
    Friend WithEvents txtSVRUserID As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtFromADDR As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numtxtMsvrPortP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtMsvrAddrP As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
