' Small stand-in for the ComponentOne C1FlexGrid control (namespace C1.Win.C1FlexGrid), which no
' registry serves. It is built on the standard Windows Forms controls: a ScrollableControl that keeps
' its own cell store and draws the cells itself. Row 0 is the fixed header row; its cells hold the
' column captions. Only the members that the program calls are here.
Imports System.Globalization
Imports System.Text.RegularExpressions
Imports System.Xml

Namespace C1.Win.C1FlexGrid

    ''' <summary>
    ''' Keeps each row's cells in a dictionary keyed by column index, paints them itself in OnPaint
    ''' and edits them through one hidden TextBox. The ColumnInfo and StyleInfo layout strings set
    ''' up the columns and named styles, and DataSource copies table rows into the cells through
    ''' Bind. Changed repaints the grid, and after a change of size it also recomputes the scroll
    ''' extent. BeginUpdate and EndUpdate, which ISupportInitialize also reaches, hold Changed back,
    ''' and EndUpdate calls it once at the end. SaveExcel and PrintGrid reuse the same cell text and
    ''' row painting.
    ''' </summary>
    Public Enum AllowDraggingEnum : None : End Enum
    Public Enum AllowFreezingEnum : Columns = 1 : End Enum
    Public Enum AllowMergingEnum : Free = 1 : End Enum
    Public Enum AllowResizingEnum : None : End Enum
    Public Enum AllowSortingEnum : None : End Enum
    Public Enum CheckEnum : None = 0 : Checked = 1 : Unchecked = 2 : End Enum
    <Flags> Public Enum ClearFlags : Content = 1 : UserData = 2 : End Enum
    Public Enum TextAlignEnum : LeftCenter : End Enum
    Public Enum SortFlags : Ascending = 1 : End Enum
    <Flags> Public Enum FileFlags : IncludeFixedCells = 1 : End Enum
    <Flags> Public Enum PrintGridFlags : ShowPageOfPages = 1 : FitToPageWidth = 2 : End Enum
    Public Enum VisualStyle : Office2007Blue : Office2010Black : Office2010Blue : End Enum

    Public Delegate Sub RowColEventHandler(sender As Object, e As RowColEventArgs)

    Public Class RowColEventArgs
        Inherits EventArgs

        Public Sub New(row As Integer, col As Integer)
            Me.Row = row
            Me.Col = col
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer
    End Class

    Public Class CellStyle
        Public Property Name As String
        ''' <summary>The type that values typed by the user are converted to.</summary>
        Public Property DataType As Type
        ''' <summary>A .NET format string for the cell text.</summary>
        Public Property Format As String = ""
        Public Property TextAlign As TextAlignEnum
        Public Property BackgroundImage As Image
        Friend BackColor, ForeColor As Color
    End Class

    ''' <summary>Named styles, any case. Add returns the style already there when the name is taken.</summary>
    Public Class CellStyleCollection
        Private ReadOnly _styles As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)

        Public Function Add(name As String) As CellStyle
            If Not _styles.ContainsKey(name) Then _styles(name) = New CellStyle With {.Name = name}
            Return _styles(name)
        End Function

        ''' <summary>The style of that name, or Nothing.</summary>
        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Return If(_styles.ContainsKey(name), _styles(name), Nothing)
            End Get
        End Property
    End Class

    Public Class Column
        Public Property Name As String = ""
        Public Property Width As Integer = 60
        Public Property Visible As Boolean = True
        Public Property AllowEditing As Boolean = True
        Public Property AllowMerging As Boolean
        Public ReadOnly Property Style As New CellStyle
    End Class

    Public Class ColumnCollection
        Friend ReadOnly List As New List(Of Column)
        Friend Fixed As Integer = 1

        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return List(index)
            End Get
        End Property

        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
    End Class

    Friend Class GridCell
        Public Value As Object, Image As Image, Check As CheckEnum, Style As CellStyle
    End Class

    Public Class Row
        Private ReadOnly _owner As C1FlexGrid
        Private _height As Integer = -1
        Friend ReadOnly Cells As New Dictionary(Of Integer, GridCell)

        Friend Sub New(owner As C1FlexGrid)
            _owner = owner
        End Sub

        ''' <summary>Height in pixels; -1 uses Rows.DefaultSize.</summary>
        Public Property Height As Integer
            Get
                Return _height
            End Get
            Set(value As Integer)
                _height = value
                _owner.Changed(True)
            End Set
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly _owner As C1FlexGrid
        Friend ReadOnly List As New List(Of Row)

        Friend Sub New(owner As C1FlexGrid)
            _owner = owner
        End Sub

        ''' <summary>Set by the designer, inside BeginInit/EndInit.</summary>
        Public Property DefaultSize As Integer = 20
        Public Property MinSize As Integer

        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return List(index)
            End Get
        End Property

        ''' <summary>Setting a smaller count drops the rows past it; 1 keeps only the header.</summary>
        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                If value < List.Count Then List.RemoveRange(value, List.Count - value)
                While List.Count < value
                    List.Add(New Row(_owner))
                End While
                _owner.Changed(True)
            End Set
        End Property

        Public Function Add() As Row
            Count += 1
            Return List.Last()
        End Function
    End Class

    Public Class GridPrintParameters
        Public Property HeaderFont As Font
    End Class

    Public Class C1FlexGrid
        Inherits ScrollableControl
        Implements ISupportInitialize

        Public Event AfterEdit As RowColEventHandler
        Public Event AfterFilter As EventHandler
        Public Event RowColChange As EventHandler

        Private ReadOnly _editor As New TextBox With {.Visible = False}
        Private _row As Integer = 1, _col As Integer = 1
        Private _updating As Integer, _editing As Boolean, _editRow As Integer, _editCol As Integer
        Private _columnInfo As String, _styleInfo As String, _dataSource As Object, _dataMember As String = ""

        Public Sub New()
            Rows = New RowCollection(Me)
            Rows.Count = 1
            SetColumnCount(10)
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            AutoScroll = True
            BackColor = SystemColors.Window
            Controls.Add(_editor)
            AddHandler _editor.Leave, Sub() CommitEdit()
            AddHandler _editor.PreviewKeyDown, Sub(s, e) e.IsInputKey = e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Escape
            AddHandler _editor.KeyDown,
                Sub(s, e)
                    If e.KeyCode = Keys.Enter Then CommitEdit() : e.SuppressKeyPress = True
                    If e.KeyCode = Keys.Escape Then _editing = False : _editor.Visible = False : Focus()
                End Sub
        End Sub

        Public Property AllowEditing As Boolean = True
        ''' <summary>
        ''' AllowFreezing, AllowSorting, AllowDragging, AllowResizing, AllowMerging, AllowFiltering
        ''' and VisualStyle only store their value, because nothing here reads them. So header
        ''' clicks never sort, columns cannot be dragged or resized, no cells merge, no filter row
        ''' appears and AfterFilter is never raised. In the library, these properties switch on the
        ''' matching features and theme.
        ''' </summary>
        Public Property AllowFreezing As AllowFreezingEnum
        Public Property AllowSorting As AllowSortingEnum
        Public Property AllowDragging As AllowDraggingEnum
        Public Property AllowResizing As AllowResizingEnum
        Public Property AllowMerging As AllowMergingEnum
        Public Property AllowFiltering As Boolean
        Public Property AutoGenerateColumns As Boolean = True
        Public Property ExtendLastCol As Boolean
        Public Property VisualStyle As VisualStyle
        Public ReadOnly Property PrintParameters As New GridPrintParameters
        Public ReadOnly Property Styles As New CellStyleCollection
        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Cols As New ColumnCollection
        ''' <summary>The cell under the mouse, or -1 outside the cells (kept in the backing fields _MouseRow, _MouseCol).</summary>
        Public ReadOnly Property MouseRow As Integer = -1
        Public ReadOnly Property MouseCol As Integer = -1

        ''' <summary>The cursor row: a data row whenever there is one, else -1.</summary>
        Public ReadOnly Property Row As Integer
            Get
                Return If(Rows.Count > 1, Math.Min(Math.Max(_row, 1), Rows.Count - 1), -1)
            End Get
        End Property

        ''' <summary>
        ''' This is always the cursor row, since this stub has no range selection. In the library,
        ''' RowSel is the other end of an extended selection and can differ from Row.
        ''' </summary>
        Public ReadOnly Property RowSel As Integer
            Get
                Return Row
            End Get
        End Property

        Public ReadOnly Property Col As Integer
            Get
                Return If(Cols.Count > 0, Math.Min(Math.Max(_col, 0), Cols.Count - 1), -1)
            End Get
        End Property

        Private Sub SetColumnCount(count As Integer)
            Cols.List.Clear()
            Cols.List.AddRange(Enumerable.Range(0, count).Select(Function(i) New Column))
        End Sub

#Region "Cells"
        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(value As Object)
                SetData(row, col, value)
            End Set
        End Property

        Default Public Property Item(row As Integer, colName As String) As Object
            Get
                Return GetData(row, ColIndex(colName))
            End Get
            Set(value As Object)
                SetData(row, ColIndex(colName), value)
            End Set
        End Property

        Public Function GetData(row As Integer, col As Integer) As Object
            Dim c = Cell(row, col, False)
            Return If(c Is Nothing, Nothing, c.Value)
        End Function

        Public Sub SetData(row As Integer, col As Integer, value As Object)
            Cell(row, col, True).Value = value
            Changed(False)
        End Sub

        Public Sub SetCellImage(row As Integer, col As Integer, image As Image)
            Cell(row, col, True).Image = image
            Changed(False)
        End Sub

        Public Sub SetCellStyle(row As Integer, col As Integer, style As CellStyle)
            Cell(row, col, True).Style = style
            Changed(False)
        End Sub

        ''' <summary>Boolean columns keep the check in the value; other cells keep their own check.</summary>
        Public Function GetCellCheck(row As Integer, col As Integer) As CheckEnum
            If IsBoolCol(col) Then Return If(CBool(GetData(row, col)), CheckEnum.Checked, CheckEnum.Unchecked)
            Dim c = Cell(row, col, False)
            Return If(c Is Nothing, CheckEnum.None, c.Check)
        End Function

        Public Sub SetCellCheck(row As Integer, col As Integer, check As CheckEnum)
            If IsBoolCol(col) Then
                SetData(row, col, check = CheckEnum.Checked)
            Else
                Cell(row, col, True).Check = check
                Changed(False)
            End If
        End Sub

        ''' <summary>Content clears values, images and checks of the data rows; the header row stays.</summary>
        Public Sub Clear(flags As ClearFlags)
            If (flags And ClearFlags.Content) = 0 Then Return ' no user data is kept
            For r = 1 To Rows.Count - 1
                For Each c In Rows(r).Cells.Values
                    c.Value = Nothing
                    c.Image = Nothing
                    c.Check = CheckEnum.None
                Next
            Next
            Changed(False)
        End Sub

        ''' <summary>Clears the data rows' cells, styles included.</summary>
        Public Sub Clear()
            For r = 1 To Rows.Count - 1
                Rows(r).Cells.Clear()
            Next
            Changed(False)
        End Sub

        Private Function Cell(row As Integer, col As Integer, create As Boolean) As GridCell
            If col < 0 OrElse col >= Cols.Count Then Throw New ArgumentOutOfRangeException(NameOf(col))
            Dim cells = Rows(row).Cells, c As GridCell = Nothing
            If Not cells.TryGetValue(col, c) AndAlso create Then
                c = New GridCell
                cells(col) = c
            End If
            Return c
        End Function

        Private Function ColIndex(name As String) As Integer
            For i = 0 To Cols.Count - 1
                If String.Equals(Cols(i).Name, name, StringComparison.OrdinalIgnoreCase) Then Return i
            Next
            Throw New ArgumentException("No column named " & name)
        End Function

        Private Function IsBoolCol(col As Integer) As Boolean
            Return Cols(col).Style.DataType Is GetType(Boolean)
        End Function

        Private Function StyleOf(row As Integer, col As Integer) As CellStyle
            Dim c = Cell(row, col, False)
            Return If(c?.Style, Cols(col).Style)
        End Function

        Private Function CellText(row As Integer, col As Integer) As String
            Dim v = GetData(row, col), fmt = StyleOf(row, col).Format
            If v Is Nothing OrElse (row > 0 AndAlso IsBoolCol(col)) Then Return ""
            If fmt <> "" AndAlso TypeOf v Is IFormattable Then Return DirectCast(v, IFormattable).ToString(fmt, Nothing)
            Return v.ToString()
        End Function
#End Region

#Region "Layout"
        ''' <summary>
        ''' Reads the layout string: "count,fixed,...,Columns:0{Width:26;Caption:"x";Name:"y";
        ''' AllowEditing:False;Visible:False;Style:"DataType:System.Boolean;";}" with a tab after each column.
        ''' </summary>
        Public Property ColumnInfo As String
            Get
                Return _columnInfo
            End Get
            Set(value As String)
                _columnInfo = value
                If String.IsNullOrEmpty(value) Then Return
                Dim head = value.Split(","c)
                SetColumnCount(CInt(head(0)))
                Cols.Fixed = CInt(head(1))
                Dim body = value.Substring(value.IndexOf("Columns:") + 8)
                For Each m As Match In Regex.Matches(body, "(\d+)\{(.*?)\}(?=\t|$)")
                    Dim i = CInt(m.Groups(1).Value)
                    For Each p In Props(m.Groups(2).Value)
                        Select Case p.Key
                            Case "Width" : Cols(i).Width = CInt(p.Value)
                            Case "Caption" : SetData(0, i, p.Value)
                            Case "Name" : Cols(i).Name = p.Value
                            Case "AllowEditing" : Cols(i).AllowEditing = CBool(p.Value)
                            Case "Visible" : Cols(i).Visible = CBool(p.Value)
                            Case "Style"
                                For Each s In Props(p.Value)
                                    If s.Key = "DataType" Then Cols(i).Style.DataType = Type.GetType(s.Value)
                                    If s.Key = "Format" Then Cols(i).Style.Format = s.Value
                                Next
                        End Select
                    Next
                Next
                Bind()
                Changed(True)
            End Set
        End Property

        ''' <summary>Reads the named styles, "Verde{BackColor:PaleGreen;ForeColor:Black;}" with a tab after each, into Styles.</summary>
        Public Property StyleInfo As String
            Get
                Return _styleInfo
            End Get
            Set(value As String)
                _styleInfo = value
                If value Is Nothing Then Return
                For Each m As Match In Regex.Matches(value, "(\w+)\{(.*?)\}")
                    Dim style = Styles.Add(m.Groups(1).Value)
                    For Each p In Props(m.Groups(2).Value)
                        If p.Key = "BackColor" Then style.BackColor = CType(New ColorConverter().ConvertFromInvariantString(p.Value), Color)
                        If p.Key = "ForeColor" Then style.ForeColor = CType(New ColorConverter().ConvertFromInvariantString(p.Value), Color)
                    Next
                Next
            End Set
        End Property

        ''' <summary>The "Key:Value;" pairs of a layout string; a value may be quoted and hold semicolons.</summary>
        Private Shared Iterator Function Props(text As String) As IEnumerable(Of KeyValuePair(Of String, String))
            For Each m As Match In Regex.Matches(text, "(\w+):(""[^""]*""|[^;]*);")
                Yield New KeyValuePair(Of String, String)(m.Groups(1).Value, m.Groups(2).Value.Trim(""""c))
            Next
        End Function

        ''' <summary>Repaints, and after a change of size recomputes the scroll extent; nothing while updates are held.</summary>
        Friend Sub Changed(layout As Boolean)
            If _updating > 0 Then Return
            If layout Then
                Dim w = Cols.List.Where(Function(c) c.Visible).Sum(Function(c) c.Width)
                AutoScrollMinSize = New Size(w, RowTop(Rows.Count))
            End If
            Invalidate()
        End Sub

        Public Sub BeginUpdate()
            _updating += 1
        End Sub

        ''' <summary>Extra calls are harmless.</summary>
        Public Sub EndUpdate()
            _updating = Math.Max(0, _updating - 1)
            Changed(True)
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit
            BeginUpdate()
        End Sub

        Private Sub EndInit() Implements ISupportInitialize.EndInit
            EndUpdate()
        End Sub

        Private Function RowHeight(r As Integer) As Integer
            Dim h = Rows(r).Height
            Return Math.Max(If(h >= 0, h, Rows.DefaultSize), Rows.MinSize)
        End Function

        Private Function RowTop(r As Integer) As Integer
            Dim y = 0
            For i = 0 To r - 1
                y += RowHeight(i)
            Next
            Return y
        End Function

        ''' <summary>Hidden columns are 0 wide; with ExtendLastCol the last visible one fills the width.</summary>
        Private Function ColWidth(c As Integer) As Integer
            If Not Cols(c).Visible Then Return 0
            If ExtendLastCol AndAlso Not Cols.List.Skip(c + 1).Any(Function(x) x.Visible) Then
                Return Math.Max(Cols(c).Width, ClientSize.Width - AutoScrollPosition.X - ColLeft(c))
            End If
            Return Cols(c).Width
        End Function

        Private Function ColLeft(c As Integer) As Integer
            Dim x = 0
            For i = 0 To c - 1
                x += ColWidth(i)
            Next
            Return x
        End Function

        ''' <summary>The cell's rectangle on screen; row 0 stays at the top while the rows scroll.</summary>
        Private Function CellRect(r As Integer, c As Integer) As Rectangle
            Dim y = If(r = 0, 0, RowTop(r) + AutoScrollPosition.Y)
            Return New Rectangle(ColLeft(c) + AutoScrollPosition.X, y, ColWidth(c), RowHeight(r))
        End Function

        Private Sub HitTest(pt As Point, ByRef row As Integer, ByRef col As Integer)
            row = -1
            col = -1
            If Rows.Count = 0 Then Return
            If pt.Y < RowHeight(0) Then
                row = 0
            Else
                Dim y = RowHeight(0) + AutoScrollPosition.Y
                For r = 1 To Rows.Count - 1
                    y += RowHeight(r)
                    If pt.Y < y Then row = r : Exit For
                Next
            End If
            Dim x = AutoScrollPosition.X
            For c = 0 To Cols.Count - 1
                x += ColWidth(c)
                If pt.X < x AndAlso ColWidth(c) > 0 Then col = c : Exit For
            Next
            If row < 0 OrElse col < 0 OrElse pt.X < 0 Then row = -1 : col = -1
        End Sub

        ''' <summary>Scrolls so that the row is below the header and inside the window.</summary>
        Public Sub ShowCell(row As Integer, col As Integer)
            ' The col argument is not used, so only vertical scrolling happens here. The library
            ' also scrolls the column into view.
            Changed(True)
            Dim top = RowTop(row), sy = -AutoScrollPosition.Y
            If top + RowHeight(row) - sy > ClientSize.Height Then sy = top + RowHeight(row) - ClientSize.Height
            If row > 0 AndAlso top - sy < RowHeight(0) Then sy = top - RowHeight(0)
            AutoScrollPosition = New Point(-AutoScrollPosition.X, Math.Max(sy, 0))
            Invalidate()
        End Sub

        Public Sub AutoSizeRows()
            For r = 1 To Rows.Count - 1
                AutoSizeRow(r)
            Next
        End Sub

        ''' <summary>Fits the row to its tallest cell text, line breaks included.</summary>
        Public Sub AutoSizeRow(row As Integer)
            Dim h = Rows.DefaultSize
            For c = 0 To Cols.Count - 1
                If ColWidth(c) = 0 Then Continue For
                Dim size = TextRenderer.MeasureText(CellText(row, c), Font, New Size(ColWidth(c) - 4, 0), TextFormatFlags.WordBreak)
                h = Math.Max(h, size.Height + 4)
            Next
            Rows(row).Height = h
        End Sub

        ''' <summary>Sorts the data rows by the values in col: numbers and dates by value, the rest as text.</summary>
        Public Sub Sort(flags As SortFlags, col As Integer)
            ' The flags argument is ignored, and the order is always ascending. The library sorts
            ' in descending order when given SortFlags.Descending.
            If Rows.Count < 3 Then Return
            Dim data = Rows.List.Skip(1).OrderBy(Function(r) If(r.Cells.ContainsKey(col), r.Cells(col).Value, Nothing),
                                                  Comparer(Of Object).Create(AddressOf CompareValues)).ToList()
            Rows.List.RemoveRange(1, data.Count)
            Rows.List.AddRange(data)
            Changed(False)
        End Sub

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            If a Is Nothing OrElse b Is Nothing Then Return If(a Is Nothing, 0, 1) - If(b Is Nothing, 0, 1)
            If TypeOf a Is Date AndAlso TypeOf b Is Date Then Return Date.Compare(a, b)
            If Not TypeOf a Is String AndAlso Not TypeOf b Is String AndAlso IsNumeric(a) AndAlso IsNumeric(b) Then Return CDbl(a).CompareTo(CDbl(b))
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function
#End Region

#Region "Data binding"
        ''' <summary>A DataTable, or a DataSet whose table is named by DataMember. Its rows are copied in.</summary>
        Public Property DataSource As Object
            Get
                Return _dataSource
            End Get
            Set(value As Object)
                ' The rows are copied into the cells once. Later changes to the table do not show,
                ' and edits made in the grid are not written back. In the library, a bound grid
                ' reads from its data source and writes edits back to it.
                _dataSource = value
                Bind()
            End Set
        End Property

        Public Property DataMember As String
            Get
                Return _dataMember
            End Get
            Set(value As String)
                _dataMember = If(value, "")
                Bind()
            End Set
        End Property

        ''' <summary>
        ''' Table columns go to the grid columns of the same Name. When no name matches (no layout),
        ''' they fill the columns after the fixed ones in order, and the grid grows to hold them.
        ''' </summary>
        Private Sub Bind()
            Dim table = TryCast(_dataSource, DataTable), ds = TryCast(_dataSource, DataSet)
            If ds IsNot Nothing AndAlso ds.Tables.Contains(_dataMember) Then table = ds.Tables(_dataMember)
            If table Is Nothing Then Return
            If AutoGenerateColumns Then SetColumnCount(Cols.Fixed)
            Dim names = table.Columns.Cast(Of DataColumn).Select(Function(dc) dc.ColumnName).ToList()
            Dim map = names.Select(Function(n) Cols.List.FindIndex(Function(c) String.Equals(c.Name, n, StringComparison.OrdinalIgnoreCase))).ToList()
            If map.All(Function(i) i < 0) Then
                For i = 0 To names.Count - 1
                    map(i) = Cols.Fixed + i
                    If map(i) >= Cols.Count Then Cols.List.Add(New Column)
                    Cols(map(i)).Name = names(i)
                    If GetData(0, map(i)) Is Nothing Then SetData(0, map(i), names(i))
                Next
            End If
            BeginUpdate()
            Rows.Count = 1
            For Each dr As DataRow In table.Rows
                Rows.Add()
                For i = 0 To names.Count - 1
                    If map(i) >= 0 AndAlso Not IsDBNull(dr(i)) Then SetData(Rows.Count - 1, map(i), dr(i))
                Next
            Next
            EndUpdate()
        End Sub
#End Region

#Region "Painting and mouse"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If _updating > 0 OrElse Rows.Count = 0 Then Return
            Dim y = RowHeight(0) + AutoScrollPosition.Y
            For r = 1 To Rows.Count - 1
                If y >= ClientSize.Height Then Exit For
                If y + RowHeight(r) > RowHeight(0) Then PaintRow(e.Graphics, r, AutoScrollPosition.X, y, False)
                y += RowHeight(r)
            Next
            PaintRow(e.Graphics, 0, AutoScrollPosition.X, 0, False)
        End Sub

        Private Sub PaintRow(g As Graphics, r As Integer, x As Integer, y As Integer, printing As Boolean)
            For c = 0 To Cols.Count - 1
                Dim w = ColWidth(c)
                If w > 0 Then DrawCell(g, r, c, New Rectangle(x, y, w, RowHeight(r)), printing)
                x += w
            Next
        End Sub

        ''' <summary>Draws background, image, check box and text, in that order from the left.</summary>
        Private Sub DrawCell(g As Graphics, r As Integer, c As Integer, rc As Rectangle, printing As Boolean)
            Dim fixedCell = r = 0 OrElse c < Cols.Fixed
            Dim selected = Not printing AndAlso Not fixedCell AndAlso r = Row
            Dim style = StyleOf(r, c), fore = If(selected, SystemColors.HighlightText, If(style.ForeColor.IsEmpty, ForeColor, style.ForeColor))
            Dim back = If(selected, SystemColors.Highlight, If(Not style.BackColor.IsEmpty, style.BackColor,
                       If(printing, Color.White, If(fixedCell, SystemColors.Control, BackColor))))
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using
            g.DrawRectangle(SystemPens.ControlDark, rc.X, rc.Y, rc.Width - 1, rc.Height - 1)
            Dim cell = Me.Cell(r, c, False), x = rc.X + 2
            Dim pic = If(cell?.Image, If(r > 0, Cols(c).Style.BackgroundImage, Nothing))
            If pic IsNot Nothing Then
                Dim ih = Math.Min(pic.Height, rc.Height - 4), iw = pic.Width * ih \ Math.Max(pic.Height, 1)
                g.DrawImage(pic, x, rc.Y + (rc.Height - ih) \ 2, iw, ih)
                x += iw + 2
            End If
            Dim check = If(r > 0, GetCellCheck(r, c), CheckEnum.None)
            If check <> CheckEnum.None Then
                ControlPaint.DrawCheckBox(g, x, rc.Y + (rc.Height - 13) \ 2, 13, 13, If(check = CheckEnum.Checked, ButtonState.Checked, ButtonState.Normal))
                x += 15
            End If
            Using b As New SolidBrush(fore),
                  sf As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter}
                g.DrawString(CellText(r, c), Font, b, New RectangleF(x, rc.Y, rc.Right - x - 2, rc.Height), sf)
            End Using
        End Sub

        ''' <summary>The whole window is redrawn on scrolling, since the header row does not move.</summary>
        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            HitTest(e.Location, _MouseRow, _MouseCol)
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(e As EventArgs)
            _MouseRow = -1
            _MouseCol = -1
            MyBase.OnMouseLeave(e)
        End Sub

        ''' <summary>A click on a data cell moves the cursor there before Click/MouseClick fire, and toggles an editable check.</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            CommitEdit()
            Focus()
            HitTest(e.Location, _MouseRow, _MouseCol)
            If _MouseRow > 0 Then
                MoveTo(_MouseRow, _MouseCol)
                Dim check = GetCellCheck(_MouseRow, _MouseCol)
                If e.Button = MouseButtons.Left AndAlso check <> CheckEnum.None AndAlso CanEdit(_MouseRow, _MouseCol) Then
                    SetCellCheck(_MouseRow, _MouseCol, If(check = CheckEnum.Checked, CheckEnum.Unchecked, CheckEnum.Checked))
                    RaiseEvent AfterEdit(Me, New RowColEventArgs(_MouseRow, _MouseCol))
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            If _MouseRow > 0 AndAlso CanEdit(Row, Col) AndAlso GetCellCheck(Row, Col) = CheckEnum.None Then StartEdit(CellText(Row, Col))
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return {Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Enter}.Contains(keyData) OrElse MyBase.IsInputKey(keyData)
        End Function

        ''' <summary>
        ''' Only the arrow keys move the cursor here. Tab, PageUp, PageDown, Home and End do
        ''' nothing, unlike the library, which moves the cursor for them.
        ''' </summary>
        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Select Case e.KeyCode
                Case Keys.Up : If Row > 1 Then MoveTo(Row - 1, Col)
                Case Keys.Down : If Row >= 1 AndAlso Row < Rows.Count - 1 Then MoveTo(Row + 1, Col)
                Case Keys.Left : If Col > 0 Then MoveTo(Row, Col - 1)
                Case Keys.Right : If Col < Cols.Count - 1 Then MoveTo(Row, Col + 1)
            End Select
        End Sub

        ''' <summary>Typing on an editable cell opens the editor with that character.</summary>
        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not e.Handled AndAlso Not Char.IsControl(e.KeyChar) AndAlso CanEdit(Row, Col) AndAlso GetCellCheck(Row, Col) = CheckEnum.None Then
                StartEdit(e.KeyChar.ToString())
            End If
        End Sub

        Private Sub MoveTo(r As Integer, c As Integer)
            If r = Row AndAlso c = Col Then Return
            _row = r
            _col = c
            ShowCell(r, c)
            RaiseEvent RowColChange(Me, EventArgs.Empty)
        End Sub

        Private Function CanEdit(r As Integer, c As Integer) As Boolean
            Return AllowEditing AndAlso r > 0 AndAlso c >= 0 AndAlso Cols(c).AllowEditing
        End Function

        Private Sub StartEdit(text As String)
            _editRow = Row
            _editCol = Col
            _editing = True
            _editor.Font = Font
            _editor.Bounds = CellRect(_editRow, _editCol)
            _editor.Text = text
            _editor.Visible = True
            _editor.Focus()
            _editor.SelectionStart = text.Length
        End Sub

        ''' <summary>The typed text is converted to the cell style's DataType; text that does not convert is dropped.</summary>
        Private Sub CommitEdit()
            If Not _editing Then Return
            _editing = False
            _editor.Visible = False
            Dim value As Object = If(_editor.Text = "", Nothing, _editor.Text)
            Dim dataType = StyleOf(_editRow, _editCol).DataType
            Try
                If value IsNot Nothing AndAlso dataType IsNot Nothing Then value = Convert.ChangeType(value, dataType)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException
                Return
            End Try
            SetData(_editRow, _editCol, value)
            RaiseEvent AfterEdit(Me, New RowColEventArgs(_editRow, _editCol))
            Focus()
        End Sub
#End Region

#Region "Excel and printing"
        ''' <summary>Writes the cells as a SpreadsheetML 2003 workbook, which spreadsheets open as .xls.</summary>
        Public Sub SaveExcel(fileName As String, sheetName As String, flags As FileFlags)
            Const ns = "urn:schemas-microsoft-com:office:spreadsheet"
            Dim all = (flags And FileFlags.IncludeFixedCells) <> 0
            Using w = XmlWriter.Create(fileName, New XmlWriterSettings With {.Indent = True})
                w.WriteProcessingInstruction("mso-application", "progid=""Excel.Sheet""")
                w.WriteStartElement("Workbook", ns)
                w.WriteAttributeString("xmlns", "ss", Nothing, ns)
                w.WriteStartElement("Worksheet", ns)
                w.WriteAttributeString("Name", ns, sheetName)
                w.WriteStartElement("Table", ns)
                For r = If(all, 0, 1) To Rows.Count - 1
                    w.WriteStartElement("Row", ns)
                    For c = If(all, 0, Cols.Fixed) To Cols.Count - 1
                        If Not Cols(c).Visible Then Continue For
                        Dim v = GetData(r, c)
                        w.WriteStartElement("Cell", ns)
                        If v IsNot Nothing Then
                            Dim code = Type.GetTypeCode(v.GetType()), number = code >= TypeCode.SByte AndAlso code <= TypeCode.Decimal
                            w.WriteStartElement("Data", ns)
                            w.WriteAttributeString("Type", ns, If(number, "Number", "String"))
                            w.WriteString(If(number, Convert.ToString(v, CultureInfo.InvariantCulture), If(TypeOf v Is Boolean, v.ToString(), CellText(r, c))))
                            w.WriteEndElement()
                        End If
                        w.WriteEndElement()
                    Next
                    w.WriteEndElement()
                Next
                w.WriteEndDocument()
            End Using
        End Sub

        ''' <summary>Prints header text, the header row, the data rows and the footer on the default printer.</summary>
        Public Sub PrintGrid(docName As String, flags As PrintGridFlags, header As String, footer As String)
            ' The header and footer are drawn as plain text, with tabs and page codes left as they
            ' are. The library splits them at tabs into left, centre and right parts and replaces
            ' page-number codes.
            Dim pages As New List(Of Integer), page = 0
            Dim width = Enumerable.Range(0, Cols.Count).Sum(Function(c) ColWidth(c))
            Using doc As New PrintDocument With {.DocumentName = docName}
                AddHandler doc.PrintPage,
                    Sub(s, e)
                        Dim g = e.Graphics, m = e.MarginBounds, hFont = If(PrintParameters.HeaderFont, Font)
                        Dim headH = g.MeasureString(header, hFont, m.Width).Height, footH = g.MeasureString(footer & vbCrLf & "0", Font, m.Width).Height
                        Dim scale = If((flags And PrintGridFlags.FitToPageWidth) <> 0 AndAlso width > m.Width, m.Width / width, 1.0F)
                        If page = 0 Then pages = Paginate((m.Height - headH - footH) / scale)
                        g.DrawString(header, hFont, Brushes.Black, New RectangleF(m.X, m.Y, m.Width, headH))
                        Dim state = g.Save(), last = If(page + 1 < pages.Count, pages(page + 1) - 1, Rows.Count - 1)
                        g.TranslateTransform(m.X, m.Y + headH)
                        g.ScaleTransform(scale, scale)
                        PaintRow(g, 0, 0, 0, True)
                        Dim y = RowHeight(0)
                        For r = pages(page) To last
                            PaintRow(g, r, 0, y, True)
                            y += RowHeight(r)
                        Next
                        g.Restore(state)
                        Dim foot = footer & If((flags And PrintGridFlags.ShowPageOfPages) <> 0, vbCrLf & (page + 1) & " / " & pages.Count, "")
                        g.DrawString(foot, Font, Brushes.Black, New RectangleF(m.X, m.Bottom - footH, m.Width, footH))
                        page += 1
                        e.HasMorePages = page < pages.Count
                    End Sub
                doc.Print()
            End Using
        End Sub

        ''' <summary>The first data row of each page, for pages of the given height that repeat the header row.</summary>
        Private Function Paginate(height As Single) As List(Of Integer)
            Dim starts As New List(Of Integer) From {1}, y = RowHeight(0)
            For r = 1 To Rows.Count - 1
                If y + RowHeight(r) > height AndAlso r > starts.Last() Then
                    starts.Add(r)
                    y = RowHeight(0)
                End If
                y += RowHeight(r)
            Next
            Return starts
        End Function
#End Region
    End Class
End Namespace
