' Stand-in for FarPoint Spread for Windows Forms, a commercial grid control that can't be had here.
' FpSpread shows its first sheet as an editable DataGridView; the members that the forms only set
' (renderers, skins, grid lines, header styles, scroll bars, ...) keep their values and do nothing.
Namespace FarPoint.Win.Spread

    Public Class FpSpread
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly inputMaps As New Dictionary(Of InputMapMode, InputMap)
        Private editPermanent As Boolean

        Public Event EditModeOn As EventHandler
        Public Event EditModeOff As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            Sheets = New SheetViewCollection(Me)
        End Sub

        Public ReadOnly Property Sheets As SheetViewCollection
        Public Property AllowUserZoom As Boolean
        Public Property ColumnSplitBoxPolicy As SplitBoxPolicy
        Public Property RowSplitBoxPolicy As SplitBoxPolicy
        Public Property EditModeReplace As Boolean
        Public Property FocusRenderer As DefaultFocusIndicatorRenderer
        Public ReadOnly Property HorizontalScrollBar As New SpreadScrollBar
        Public ReadOnly Property VerticalScrollBar As New SpreadScrollBar
        Public Property HorizontalScrollBarPolicy As ScrollBarPolicy
        Public Property SelectionBlockOptions As SelectionBlockOptions
        Public Property Skin As DefaultSpreadSkins
        Public Property TabStripPolicy As TabStripPolicy
        Public ReadOnly Property TitleInfo As New TitleInfo
        Public Property VisualStyles As VisualStyles

        ''' <summary>While True the current cell is always in edit mode.</summary>
        Public Property EditModePermanent As Boolean
            Get
                Return editPermanent
            End Get
            Set(ByVal value As Boolean)
                editPermanent = value
                ApplyEditMode()
            End Set
        End Property

        Friend Sub ApplyEditMode()
            For Each sheet As SheetView In Sheets.Items
                sheet.Grid.EditMode = If(editPermanent, DataGridViewEditMode.EditOnEnter, DataGridViewEditMode.EditOnKeystrokeOrF2)
            Next
        End Sub

        ''' <summary>The control that edits the current cell while it is in edit mode.</summary>
        Public ReadOnly Property EditingControl As Control
            Get
                Return If(Sheets.Items.Count = 0, Nothing, Sheets(0).Grid.Editor)
            End Get
        End Property

        Public Function GetInputMap(ByVal mode As InputMapMode) As InputMap
            If Not inputMaps.ContainsKey(mode) Then inputMaps(mode) = New InputMap()
            Return inputMaps(mode)
        End Function

        Friend Sub OnEditModeOn()
            RaiseEvent EditModeOn(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnEditModeOff()
            RaiseEvent EditModeOff(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class SheetViewCollection
        Private ReadOnly owner As FpSpread
        Friend ReadOnly Items As New List(Of SheetView)

        Friend Sub New(ByVal owner As FpSpread)
            Me.owner = owner
        End Sub

        Default Public ReadOnly Property Item(ByVal index As Integer) As SheetView
            Get
                Return Items(index)
            End Get
        End Property

        ''' <summary>The first sheet is the one shown.</summary>
        Public Sub AddRange(ByVal sheets As SheetView())
            For Each sheet As SheetView In sheets
                sheet.Grid.Owner = owner
                Items.Add(sheet)
            Next
            ' Only the first sheet is put on the control, so later sheets never appear. Spread
            ' shows every sheet, with a tab strip to move between them.
            Items(0).Grid.Dock = DockStyle.Fill
            owner.Controls.Add(Items(0).Grid)
            owner.ApplyEditMode()
        End Sub
    End Class

    ''' <summary>One sheet: its cells live in the grid that FpSpread shows.</summary>
    Public Class SheetView
        Implements ISupportInitialize

        Friend ReadOnly Grid As SheetGrid

        Public Sub New()
            Grid = New SheetGrid(Me)
        End Sub

        Public Property SheetName As String
        Public Property ReferenceStyle As Model.ReferenceStyle
        ''' <summary>Locked columns are read-only only while Protect is True.</summary>
        Public Property Protect As Boolean = True
        Public Property OperationMode As OperationMode
        Public Property ShowRowSelector As Boolean
        Public Property HorizontalGridLine As GridLine
        Public Property VerticalGridLine As GridLine
        Public Property SheetCornerHorizontalGridLine As GridLine
        Public Property SheetCornerVerticalGridLine As GridLine
        Public Property ColumnFooterSheetCornerHorizontalGridLine As GridLine
        Public Property ColumnFooterSheetCornerVerticalGridLine As GridLine
        Public ReadOnly Property SheetCornerStyle As New StyleInfo
        Public ReadOnly Property ColumnFooterSheetCornerStyle As New StyleInfo
        Public ReadOnly Property ColumnHeader As New SheetHeader
        Public ReadOnly Property ColumnFooter As New SheetHeader
        Public ReadOnly Property RowHeader As New SheetHeader
        Public ReadOnly Property AlternatingRows As New PartCollection(Of Row)
        Public ReadOnly Property Rows As New PartCollection(Of Row)
        Public ReadOnly Property Columns As New PartCollection(Of Column)

        ''' <summary>
        ''' Reset has an empty body in this stub, so the sheet keeps its size, columns and values.
        ''' Spread's SheetView.Reset returns the sheet to its default settings.
        ''' </summary>
        Public Sub Reset()
        End Sub

        Public Property ColumnCount As Integer
            Get
                Return Grid.ColumnCount
            End Get
            Set(ByVal value As Integer)
                Grid.ColumnCount = value
                ApplyColumns()
            End Set
        End Property

        Public Property RowCount As Integer
            Get
                Return Grid.RowCount
            End Get
            Set(ByVal value As Integer)
                Grid.RowCount = value
            End Set
        End Property

        Public Sub SetValue(ByVal row As Integer, ByVal column As Integer, ByVal value As Object)
            Grid(column, row).Value = value
            ' A cell being edited shows the new value in its editor too.
            If Grid.CurrentCell Is Grid(column, row) Then Grid.RefreshEdit()
        End Sub

        Public Function GetValue(ByVal row As Integer, ByVal column As Integer) As Object
            Return Grid(column, row).Value
        End Function

        Public Property ActiveRowIndex As Integer
            Get
                Return Math.Max(Grid.CurrentCellAddress.Y, 0)
            End Get
            Set(ByVal value As Integer)
                SetActiveCell(value, ActiveColumnIndex)
            End Set
        End Property

        Public Property ActiveColumnIndex As Integer
            Get
                Return Math.Max(Grid.CurrentCellAddress.X, 0)
            End Get
            Set(ByVal value As Integer)
                SetActiveCell(ActiveRowIndex, value)
            End Set
        End Property

        Public Sub SetActiveCell(ByVal row As Integer, ByVal column As Integer)
            If row < RowCount AndAlso column < ColumnCount Then Grid.CurrentCell = Grid(column, row)
        End Sub

        ''' <summary>Headers, widths, MaxLength and Locked, as the designer left them.</summary>
        Private Sub ApplyColumns()
            If RowHeader.Columns.Get(0).Width > 0 Then Grid.RowHeadersWidth = CInt(RowHeader.Columns.Get(0).Width)
            For c As Integer = 0 To Grid.ColumnCount - 1
                Dim column As Column = Columns.Get(c)
                Dim gridColumn As DataGridViewTextBoxColumn = CType(Grid.Columns(c), DataGridViewTextBoxColumn)
                gridColumn.HeaderText = Convert.ToString(ColumnHeader.Cells.Get(0, c).Value)
                gridColumn.SortMode = DataGridViewColumnSortMode.NotSortable
                If column.Width > 0 Then gridColumn.Width = CInt(column.Width)
                Dim text As CellType.TextCellType = TryCast(column.CellType, CellType.TextCellType)
                gridColumn.MaxInputLength = If(text Is Nothing, 32767, text.MaxLength)
                gridColumn.ReadOnly = Protect AndAlso column.Locked
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyColumns()
        End Sub
    End Class

    ''' <summary>The grid that shows a sheet and edits its cells.</summary>
    Friend Class SheetGrid
        Inherits DataGridView

        Private ReadOnly sheet As SheetView
        Friend Owner As FpSpread
        ''' <summary>The editing control from the start of an edit until EditModeOff has been raised.</summary>
        Friend Editor As Control

        Friend Sub New(ByVal sheet As SheetView)
            Me.sheet = sheet
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
        End Sub

        ''' <summary>A column with CanFocus = False never takes the current cell.</summary>
        Protected Overrides Function SetCurrentCellAddressCore(ByVal columnIndex As Integer, ByVal rowIndex As Integer, ByVal setAnchorCellAddress As Boolean, ByVal validateCurrentCell As Boolean, ByVal throughMouseClick As Boolean) As Boolean
            Do While columnIndex >= 0 AndAlso columnIndex < ColumnCount AndAlso Not sheet.Columns.Get(columnIndex).CanFocus
                columnIndex += 1
            Loop
            If columnIndex >= ColumnCount Then Return False
            Return MyBase.SetCurrentCellAddressCore(columnIndex, rowIndex, setAnchorCellAddress, validateCurrentCell, throughMouseClick)
        End Function

        ''' <summary>A key put in the input map with no action is left to the editing control.</summary>
        Private Function Unmapped(ByVal keyData As Keys) As Boolean
            Return Owner IsNot Nothing AndAlso Owner.GetInputMap(InputMapMode.WhenAncestorOfFocused).Takes(keyData)
        End Function

        Protected Overrides Function ProcessDialogKey(ByVal keyData As Keys) As Boolean
            If Unmapped(keyData) Then Return False
            Return MyBase.ProcessDialogKey(keyData)
        End Function

        Protected Overrides Function ProcessDataGridViewKey(ByVal e As KeyEventArgs) As Boolean
            If Unmapped(e.KeyData) Then Return False
            Return MyBase.ProcessDataGridViewKey(e)
        End Function

        ' The typed text is the cell's value at once, so the value read is what was typed.
        Protected Overrides Sub OnCurrentCellDirtyStateChanged(ByVal e As EventArgs)
            MyBase.OnCurrentCellDirtyStateChanged(e)
            If IsCurrentCellDirty Then CommitEdit(DataGridViewDataErrorContexts.Commit)
        End Sub

        Protected Overrides Sub OnEditingControlShowing(ByVal e As DataGridViewEditingControlShowingEventArgs)
            MyBase.OnEditingControlShowing(e)
            Editor = e.Control
            ' Mono leaves the column's MaxInputLength off its cells, so the editor takes it here.
            If TypeOf Editor Is TextBox Then CType(Editor, TextBox).MaxLength = CType(Columns(CurrentCell.ColumnIndex), DataGridViewTextBoxColumn).MaxInputLength
            If Owner IsNot Nothing Then Owner.OnEditModeOn()
        End Sub

        Protected Overrides Sub OnCellEndEdit(ByVal e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            If Editor Is Nothing Then Return
            If Owner IsNot Nothing Then Owner.OnEditModeOff()
            Editor = Nothing
        End Sub
    End Class

    Public Class InputMap
        Private ReadOnly actions As New Dictionary(Of Keys, SpreadActions)

        Public Sub Put(ByVal keystroke As Keystroke, ByVal action As SpreadActions)
            actions(keystroke.KeyData) = action
        End Sub

        Friend Function Takes(ByVal keyData As Keys) As Boolean
            Return actions.ContainsKey(keyData) AndAlso actions(keyData) = SpreadActions.None
        End Function
    End Class

    Public Class Keystroke
        Friend ReadOnly KeyData As Keys

        Public Sub New(ByVal keyCode As Keys, ByVal modifiers As Keys)
            KeyData = keyCode Or modifiers
        End Sub
    End Class

    Public Class PartCollection(Of T As New)
        Private ReadOnly items As New Dictionary(Of Integer, T)

        ''' <summary>
        ''' Default is a separate object that ApplyColumns never reads, so setting Columns.Default
        ''' here changes no column. In Spread it is the setting that columns without their own value
        ''' take.
        ''' </summary>
        Public ReadOnly Property [Default] As New T

        Default Public ReadOnly Property Item(ByVal index As Integer) As T
            Get
                Return [Get](index)
            End Get
        End Property

        Public Function [Get](ByVal index As Integer) As T
            If Not items.ContainsKey(index) Then items(index) = New T
            Return items(index)
        End Function
    End Class

    Public Class CellCollection
        Private ReadOnly items As New Dictionary(Of Point, Cell)

        Public Function [Get](ByVal row As Integer, ByVal column As Integer) As Cell
            Dim key As New Point(column, row)
            If Not items.ContainsKey(key) Then items(key) = New Cell
            Return items(key)
        End Function
    End Class

    Public Class Column
        Public Property CanFocus As Boolean = True
        Public Property CellType As Object
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property Label As String
        Public Property Locked As Boolean
        Public Property Resizable As Boolean
        Public Property VerticalAlignment As CellVerticalAlignment
        Public Property VisualStyles As VisualStyles
        Public Property Width As Single
    End Class

    Public Class Row
        Public Property BackColor As Color
        Public Property Height As Single
        Public Property VisualStyles As VisualStyles
    End Class

    Public Class Cell
        Public Property CellType As Object
        Public Property Font As Font
        Public Property HorizontalAlignment As CellHorizontalAlignment
        Public Property TabStop As Boolean
        Public Property Value As Object
        Public Property VerticalAlignment As CellVerticalAlignment
    End Class

    Public Class SheetHeader
        Public Property AutoText As HeaderAutoText
        Public ReadOnly Property Cells As New CellCollection
        Public ReadOnly Property Columns As New PartCollection(Of Column)
        Public ReadOnly Property Rows As New PartCollection(Of Row)
        Public ReadOnly Property DefaultStyle As New StyleInfo
        Public Property HorizontalGridLine As GridLine
        Public Property VerticalGridLine As GridLine
    End Class

    Public Class StyleInfo
        Public Property NoteIndicatorColor As Color
        Public Property Parent As String
    End Class

    Public Class SpreadScrollBar
        Public Property Buttons As FpScrollBarButtonCollection
        Public Property Name As String
        Public Property Renderer As DefaultScrollBarRenderer
        Public Property TabIndex As Integer
    End Class

    Public Class TitleInfo
        Public Property BackColor As Color
    End Class

    Public Class FpScrollBarButtonCollection
        Private ReadOnly buttons As String

        Public Sub New(ByVal buttons As String)
            Me.buttons = buttons
        End Sub
    End Class

    Public Class GridLine
        Private ReadOnly type As GridLineType
        Private ReadOnly color As Color

        Public Sub New(ByVal type As GridLineType, ByVal color As Color)
            Me.type = type
            Me.color = color
        End Sub
    End Class

    Public Class DefaultFocusIndicatorRenderer
    End Class

    Public Class DefaultScrollBarRenderer
    End Class

    Public Enum SpreadActions
        ''' <summary>
        ''' The only action here is None, and InputMap.Takes uses it to hand a key back to the
        ''' editing control. Spread's SpreadActions lists the grid's keyboard actions, such as
        ''' moving the active cell.
        ''' </summary>
        None
    End Enum

    Public Enum InputMapMode
        WhenAncestorOfFocused
    End Enum

    Public Enum SplitBoxPolicy
        Always
    End Enum

    Public Enum ScrollBarPolicy
        Always
        Never
    End Enum

    Public Enum SelectionBlockOptions
        Columns
        Rows
    End Enum

    Public Enum DefaultSpreadSkins
        Classic
    End Enum

    Public Enum TabStripPolicy
        Always
    End Enum

    Public Enum GridLineType
        Flat
        FlatVertical
        Lowered
        [Single]
    End Enum

    Public Enum HeaderAutoText
        Blank
    End Enum

    Public Enum CellHorizontalAlignment
        Left
        Center
    End Enum

    Public Enum CellVerticalAlignment
        Center
    End Enum

    Public Enum OperationMode
        SingleSelect
        RowMode
    End Enum

End Namespace

Namespace FarPoint.Win.Spread.CellType

    Public Class TextCellType
        Public Property MaxLength As Integer = 32767
    End Class

    Public Class GeneralCellType
    End Class

End Namespace

Namespace FarPoint.Win.Spread.Model

    Public Enum ReferenceStyle
        A1
        R1C1
    End Enum

End Namespace

Namespace FarPoint.Win

    Public Enum VisualStyles
        Auto
        [On]
        [Off]
    End Enum

End Namespace
