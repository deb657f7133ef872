' Stand-in for the MSFlexGrid ActiveX control (AxMSFlexGridLib.AxMSFlexGrid, MSFlexGridLib): a grid
' over a Windows Forms DataGridView with the flex grid's cell cursor (Row, Col, Text).
Namespace MSFlexGridLib

    Public Enum SelectionModeSettings
        flexSelectionFree = 0
        flexSelectionByRow = 1
        flexSelectionByColumn = 2
    End Enum

    Public Enum AllowUserResizeSettings
        flexResizeNone = 0
        flexResizeColumns = 1
        flexResizeRows = 2
        flexResizeBoth = 3
    End Enum

End Namespace

Namespace AxMSFlexGridLib

    Public Class AxMSFlexGrid
        Inherits UserControl
        Implements System.ComponentModel.ISupportInitialize

        Private ReadOnly _grid As New DataGridView()
        Private _fixedRows As Integer = 1
        Private _fixedCols As Integer = 1
        Private _selectionMode As MSFlexGridLib.SelectionModeSettings
        Private _allowUserResizing As MSFlexGridLib.AllowUserResizeSettings

        ''' <summary>Raised when a row is clicked, with Row set to it.</summary>
        Public Event ClickEvent As EventHandler

        Public Sub New()
            _grid.Dock = DockStyle.Fill
            _grid.AllowUserToAddRows = False
            _grid.AllowUserToDeleteRows = False
            _grid.AllowUserToResizeRows = False
            _grid.ColumnHeadersVisible = False
            _grid.RowHeadersVisible = False
            _grid.ReadOnly = True
            _grid.MultiSelect = False
            Controls.Add(_grid)
            Cols = 2
            Rows = 2
            AddHandler _grid.CellClick, AddressOf Grid_CellClick
        End Sub

        Public Property OcxState As AxHost.State

        Public Property Rows As Integer
            Get
                Return _grid.Rows.Count
            End Get
            Set(ByVal value As Integer)
                While _grid.Rows.Count > value
                    _grid.Rows.RemoveAt(_grid.Rows.Count - 1)
                End While
                While _grid.Rows.Count < value
                    _grid.Rows.Add()
                End While
                StyleFixed()
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return _grid.Columns.Count
            End Get
            Set(ByVal value As Integer)
                While _grid.Columns.Count > value
                    _grid.Columns.RemoveAt(_grid.Columns.Count - 1)
                End While
                While _grid.Columns.Count < value
                    _grid.Columns.Add("C" & _grid.Columns.Count, "")
                    _grid.Columns(_grid.Columns.Count - 1).SortMode = DataGridViewColumnSortMode.NotSortable
                End While
                StyleFixed()
            End Set
        End Property

        Public Property FixedRows As Integer
            Get
                Return _fixedRows
            End Get
            Set(ByVal value As Integer)
                _fixedRows = value
                StyleFixed()
            End Set
        End Property

        Public Property FixedCols As Integer
            Get
                Return _fixedCols
            End Get
            Set(ByVal value As Integer)
                _fixedCols = value
                StyleFixed()
            End Set
        End Property

        ''' <summary>The row of the cell cursor.</summary>
        Public Property Row As Integer

        ''' <summary>The column of the cell cursor.</summary>
        Public Property Col As Integer

        ''' <summary>The text of the cell at (Row, Col).</summary>
        Public Overrides Property Text As String
            Get
                Return CStr(If(_grid.Rows(Row).Cells(Col).Value, ""))
            End Get
            Set(ByVal value As String)
                _grid.Rows(Row).Cells(Col).Value = value
            End Set
        End Property

        Public Property SelectionMode As MSFlexGridLib.SelectionModeSettings
            Get
                Return _selectionMode
            End Get
            Set(ByVal value As MSFlexGridLib.SelectionModeSettings)
                _selectionMode = value
                ' flexSelectionByColumn gets plain cell selection here, not the whole-column
                ' selection it gives in MSFlexGrid.
                _grid.SelectionMode = If(value = MSFlexGridLib.SelectionModeSettings.flexSelectionByRow, DataGridViewSelectionMode.FullRowSelect, DataGridViewSelectionMode.CellSelect)
            End Set
        End Property

        Public Property AllowUserResizing As MSFlexGridLib.AllowUserResizeSettings
            Get
                Return _allowUserResizing
            End Get
            Set(ByVal value As MSFlexGridLib.AllowUserResizeSettings)
                _allowUserResizing = value
                ' Only the columns flag takes effect, because rows stay fixed in height (row
                ' resizing is turned off in the constructor), so flexResizeRows and the row half
                ' of flexResizeBoth are ignored, unlike in MSFlexGrid.
                _grid.AllowUserToResizeColumns = (value And MSFlexGridLib.AllowUserResizeSettings.flexResizeColumns) <> 0
            End Set
        End Property

        ''' <summary>Sets a column's width, given in twips.</summary>
        Public Sub set_ColWidth(ByVal index As Integer, ByVal twips As Integer)
            _grid.Columns(index).Width = CInt(Microsoft.VisualBasic.Compatibility.VB6.TwipsToPixelsX(twips))
        End Sub

        ''' <summary>Adds a row whose cells are the tab-separated parts of item.</summary>
        Public Sub AddItem(ByVal item As String)
            Dim index As Integer = _grid.Rows.Add()
            Dim parts As String() = item.Split(ControlChars.Tab)
            For i As Integer = 0 To Math.Min(parts.Length, Cols) - 1
                _grid.Rows(index).Cells(i).Value = parts(i)
            Next
            StyleFixed()
        End Sub

        Public Sub RemoveItem(ByVal index As Integer)
            _grid.Rows.RemoveAt(index)
        End Sub

        Private Sub StyleFixed()
            For r As Integer = 0 To _grid.Rows.Count - 1
                For c As Integer = 0 To _grid.Columns.Count - 1
                    Dim isFixed As Boolean = r < _fixedRows OrElse c < _fixedCols
                    ' Fixed rows and columns are only shaded here; they still scroll and can be
                    ' clicked and selected like any other cell, whereas in MSFlexGrid they stay in
                    ' place as headers.
                    _grid.Rows(r).Cells(c).Style.BackColor = If(isFixed, SystemColors.Control, SystemColors.Window)
                Next
            Next
        End Sub

        Private Sub Grid_CellClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            If e.RowIndex < 0 Then Return
            Row = e.RowIndex
            If e.ColumnIndex >= 0 Then Col = e.ColumnIndex
            RaiseEvent ClickEvent(Me, EventArgs.Empty)
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
