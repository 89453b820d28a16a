<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSettings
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
        Dim DefaultScrollBarRenderer2 As FarPoint.Win.Spread.DefaultScrollBarRenderer = New FarPoint.Win.Spread.DefaultScrollBarRenderer()
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim GeneralCellType1 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Dim GeneralCellType2 As FarPoint.Win.Spread.CellType.GeneralCellType = New FarPoint.Win.Spread.CellType.GeneralCellType()
        Me.lblMBoxName = New System.Windows.Forms.Label()
        Me.txtMBoxName = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.sprData = New FarPoint.Win.Spread.FpSpread()
        Me.sprData_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.btnMboxBrowse = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.sprData, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprData_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblMBoxName
        '
        Me.lblMBoxName.AutoSize = True
        Me.lblMBoxName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMBoxName.Location = New System.Drawing.Point(11, 20)
        Me.lblMBoxName.Name = "lblMBoxName"
        Me.lblMBoxName.Size = New System.Drawing.Size(58, 15)
        Me.lblMBoxName.TabIndex = 0
        Me.lblMBoxName.Text = "Mail Box "
        '
        'txtMBoxName
        '
        Me.txtMBoxName.Location = New System.Drawing.Point(74, 17)
        Me.txtMBoxName.Name = "txtMBoxName"
        Me.txtMBoxName.Size = New System.Drawing.Size(493, 21)
        Me.txtMBoxName.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(517, 375)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(150, 30)
        Me.btnSave.TabIndex = 3
        Me.btnSave.Text = "Save and Close"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(681, 375)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(150, 30)
        Me.btnClose.TabIndex = 4
        Me.btnClose.Text = "Close without Save"
        Me.btnClose.UseVisualStyleBackColor = True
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
        Me.sprData.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Always
        Me.sprData.Location = New System.Drawing.Point(5, 60)
        Me.sprData.Name = "sprData"
        Me.sprData.RowSplitBoxPolicy = FarPoint.Win.Spread.SplitBoxPolicy.Always
        Me.sprData.SelectionBlockOptions = FarPoint.Win.Spread.SelectionBlockOptions.Columns
        Me.sprData.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprData_Sheet1})
        Me.sprData.Size = New System.Drawing.Size(829, 276)
        Me.sprData.Skin = FarPoint.Win.Spread.DefaultSpreadSkins.Classic
        Me.sprData.TabIndex = 6
        Me.sprData.TabStripPolicy = FarPoint.Win.Spread.TabStripPolicy.Always
        Me.sprData.TitleInfo.BackColor = System.Drawing.Color.White
        Me.sprData.VerticalScrollBar.Buttons = New FarPoint.Win.Spread.FpScrollBarButtonCollection("BackwardLineButton,ThumbTrack,ForwardLineButton")
        Me.sprData.VerticalScrollBar.Name = ""
        Me.sprData.VerticalScrollBar.Renderer = DefaultScrollBarRenderer2
        Me.sprData.VerticalScrollBar.TabIndex = 3
        Me.sprData.VisualStyles = FarPoint.Win.VisualStyles.[On]
        '
        'sprData_Sheet1
        '
        Me.sprData_Sheet1.Reset()
        Me.sprData_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprData_Sheet1.ColumnCount = 5
        Me.sprData_Sheet1.RowCount = 1
        Me.sprData_Sheet1.AlternatingRows.Get(0).BackColor = System.Drawing.Color.White
        Me.sprData_Sheet1.AlternatingRows.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.sprData_Sheet1.ColumnFooter.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprData_Sheet1.ColumnFooter.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprData_Sheet1.ColumnFooter.DefaultStyle.Parent = "HeaderDefault"
        Me.sprData_Sheet1.ColumnFooter.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatVertical, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ColumnFooter.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprData_Sheet1.ColumnFooter.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatVertical, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ColumnFooterSheetCornerHorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatVertical, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ColumnFooterSheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprData_Sheet1.ColumnFooterSheetCornerStyle.Parent = "CornerDefault"
        Me.sprData_Sheet1.ColumnFooterSheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatVertical, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ColumnHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).CellType = TextCellType3
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).TabStop = False
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Ship Code"
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 1).CellType = TextCellType4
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
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).CellType = TextCellType6
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).TabStop = False
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Address [CC2]"
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).CellType = TextCellType7
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).TabStop = False
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Address [CC3]"
        Me.sprData_Sheet1.ColumnHeader.Cells.Get(0, 4).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.ColumnHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprData_Sheet1.ColumnHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprData_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprData_Sheet1.ColumnHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatVertical, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ColumnHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprData_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        Me.sprData_Sheet1.ColumnHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatVertical, System.Drawing.Color.Gray)
        TextCellType8.MaxLength = 20
        Me.sprData_Sheet1.Columns.Get(0).CellType = TextCellType8
        Me.sprData_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprData_Sheet1.Columns.Get(0).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprData_Sheet1.Columns.Get(0).Label = "Ship Code"
        Me.sprData_Sheet1.Columns.Get(0).Locked = True
        Me.sprData_Sheet1.Columns.Get(0).Resizable = False
        Me.sprData_Sheet1.Columns.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.Columns.Get(0).Width = 70.0!
        TextCellType9.MaxLength = 40
        Me.sprData_Sheet1.Columns.Get(1).CellType = TextCellType9
        Me.sprData_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprData_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprData_Sheet1.Columns.Get(1).Label = "Address [To]"
        Me.sprData_Sheet1.Columns.Get(1).Locked = True
        Me.sprData_Sheet1.Columns.Get(1).Resizable = False
        Me.sprData_Sheet1.Columns.Get(1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.Columns.Get(1).Width = 180.0!
        Me.sprData_Sheet1.Columns.Get(2).CellType = GeneralCellType1
        Me.sprData_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprData_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprData_Sheet1.Columns.Get(2).Label = "Address [CC1]"
        Me.sprData_Sheet1.Columns.Get(2).Locked = True
        Me.sprData_Sheet1.Columns.Get(2).Resizable = False
        Me.sprData_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprData_Sheet1.Columns.Get(2).VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprData_Sheet1.Columns.Get(2).Width = 180.0!
        Me.sprData_Sheet1.Columns.Get(3).CellType = GeneralCellType2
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
        Me.sprData_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.[Single], System.Drawing.Color.Gray)
        Me.sprData_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.SingleSelect
        Me.sprData_Sheet1.Protect = False
        Me.sprData_Sheet1.RowHeader.AutoText = FarPoint.Win.Spread.HeaderAutoText.Blank
        Me.sprData_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprData_Sheet1.RowHeader.Columns.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprData_Sheet1.RowHeader.Columns.Get(0).Width = 18.0!
        Me.sprData_Sheet1.RowHeader.DefaultStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprData_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprData_Sheet1.RowHeader.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatVertical, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.RowHeader.Rows.Default.VisualStyles = FarPoint.Win.VisualStyles.[Off]
        Me.sprData_Sheet1.RowHeader.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatVertical, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.Rows.Default.Height = 22.0!
        Me.sprData_Sheet1.SheetCornerHorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatVertical, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.SheetCornerStyle.NoteIndicatorColor = System.Drawing.Color.Red
        Me.sprData_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprData_Sheet1.SheetCornerVerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.FlatVertical, System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ShowRowSelector = True
        Me.sprData_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.[Single], System.Drawing.Color.Gray)
        Me.sprData_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'btnMboxBrowse
        '
        Me.btnMboxBrowse.BackColor = System.Drawing.SystemColors.Control
        Me.btnMboxBrowse.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMboxBrowse.Location = New System.Drawing.Point(569, 15)
        Me.btnMboxBrowse.Name = "btnMboxBrowse"
        Me.btnMboxBrowse.Size = New System.Drawing.Size(76, 25)
        Me.btnMboxBrowse.TabIndex = 23
        Me.btnMboxBrowse.Text = "Browse"
        Me.btnMboxBrowse.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(11, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(108, 15)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Mail Address (To) "
        '
        'frmSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(839, 414)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnMboxBrowse)
        Me.Controls.Add(Me.sprData)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtMBoxName)
        Me.Controls.Add(Me.lblMBoxName)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSettings"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "[Setting of E-mail]"
        CType(Me.sprData, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprData_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMBoxName As System.Windows.Forms.Label
    Friend WithEvents txtMBoxName As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Private WithEvents sprData As FarPoint.Win.Spread.FpSpread
    Friend WithEvents sprData_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents btnMboxBrowse As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
