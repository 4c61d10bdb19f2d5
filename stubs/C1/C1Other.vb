' Small stand-in for the ComponentOne C1Sizer, C1SuperTooltip, C1Report and C1PrintPreviewControl
' components (and the C1Ribbon and C1Report namespaces that the program only imports), which no
' registry serves. They are built on the standard Windows Forms Panel, ToolTip and ToolStrip and on
' System.Drawing's PrintDocument. Only the members that the program calls are here.

Namespace C1.Win.C1Ribbon
    ' The program only imports this namespace.
    Friend Module RibbonNamespace
    End Module
End Namespace

Namespace C1.Win.C1Report
    ' The program only imports this namespace.
    Friend Module ReportNamespace
    End Module
End Namespace

Namespace C1.Win.C1Sizer

    Public Enum AutoSizeEnum : None : End Enum

    ''' <summary>A panel; its children keep the places the designer gave them, and GridDefinition is only kept.</summary>
    Public Class C1Sizer
        Inherits Panel
        Implements ISupportInitialize

        Public Property GridDefinition As String
        Public Shadows Property AutoSizeMode As AutoSizeEnum

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class
End Namespace

Namespace C1.Win.C1SuperTooltip

    ''' <summary>A plain tool tip: SetToolTip shows the text when the mouse rests on the control.</summary>
    Public Class C1SuperTooltip
        Inherits ToolTip

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property Font As Font
        Public Property RightToLeft As RightToLeft
    End Class
End Namespace

Namespace C1.C1Report

    Public Class ReportField
        Public Property Name As String
        Public Property Text As String = ""
    End Class

    Public Class ReportDataSource
        ''' <summary>The rows to print: a DataTable.</summary>
        Public Property Recordset As Object
    End Class

    ''' <summary>
    ''' Not a report engine: ReportDefinition is only kept. Document prints the texts given to
    ''' Fields, in the order they were first asked for, then the DataSource.Recordset table with a
    ''' line of column names and one line per row, the columns at tab stops.
    ''' </summary>
    Public Class C1Report
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _fields As New Dictionary(Of String, ReportField)(StringComparer.OrdinalIgnoreCase)
        Private _line As Integer

        Public Sub New()
            AddHandler Document.BeginPrint, Sub() _line = 0
            AddHandler Document.PrintPage, Sub(s, e) e.HasMorePages = DrawPage(e.Graphics, e.MarginBounds, _line)
        End Sub

        Public Property ReportDefinition As String
        Public Property ReportName As String
        Public ReadOnly Property DataSource As New ReportDataSource
        Public ReadOnly Property Document As New PrintDocument

        ''' <summary>The field of that name; any name gives one.</summary>
        Public ReadOnly Property Fields(name As String) As ReportField
            Get
                If Not _fields.ContainsKey(name) Then _fields(name) = New ReportField With {.Name = name}
                Return _fields(name)
            End Get
        End Property

        Private Function Lines() As List(Of String)
            Dim list As New List(Of String)
            For Each f In _fields.Values
                list.AddRange(f.Text.Replace(vbCrLf, vbLf).Split(CChar(vbLf)))
            Next
            Dim table = TryCast(DataSource.Recordset, DataTable)
            If table IsNot Nothing Then
                list.Add(String.Join(vbTab, table.Columns.Cast(Of DataColumn).Select(Function(c) c.ColumnName)))
                For Each row As DataRow In table.Rows
                    list.Add(String.Join(vbTab, row.ItemArray))
                Next
            End If
            Return list
        End Function

        ''' <summary>Draws the lines from line on that area and moves line past them; True while lines remain.</summary>
        Private Function DrawPage(g As Graphics, area As Rectangle, ByRef line As Integer) As Boolean
            Dim all = Lines(), y As Single = area.Top
            Using font As New Font("Arial", 8), sf As New StringFormat
                sf.SetTabStops(0, Enumerable.Repeat(100.0F, 20).ToArray())
                Dim h = font.GetHeight(g)
                While line < all.Count AndAlso y + h <= area.Bottom
                    g.DrawString(all(line), font, Brushes.Black, area.Left, y, sf)
                    y += h
                    line += 1
                End While
            End Using
            Return line < all.Count
        End Function

        ''' <summary>The pages as 8.5 x 11 inch pictures at 100 pixels an inch, for a preview that needs no printer.</summary>
        Friend Function PageImages() As List(Of Bitmap)
            Dim pages As New List(Of Bitmap), line = 0, more = True
            While more
                pages.Add(New Bitmap(850, 1100))
                Using g = Graphics.FromImage(pages.Last())
                    g.Clear(Color.White)
                    more = DrawPage(g, New Rectangle(100, 100, 650, 900), line)
                End Using
            End While
            Return pages
        End Function

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class
End Namespace

Namespace C1.Win.C1Preview

    ''' <summary>Shows the pages of a C1Report one under the other, drawn when first painted.</summary>
    Public Class C1PreviewPane
        Inherits Panel
        Implements ISupportInitialize

        Private _document As Object, _pages As List(Of Bitmap)

        Public Sub New()
            AutoScroll = True
            DoubleBuffered = True
            BackColor = SystemColors.AppWorkspace
        End Sub

        Public Property IntegrateExternalTools As Boolean

        Public Property Document As Object
            Get
                Return _document
            End Get
            Set(value As Object)
                _document = value
                _pages = Nothing
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim report = TryCast(_document, Global.C1.C1Report.C1Report)
            If report Is Nothing Then Return
            If _pages Is Nothing Then
                _pages = report.PageImages()
                AutoScrollMinSize = New Size(_pages(0).Width + 20, _pages.Count * (_pages(0).Height + 10) + 10)
            End If
            Dim y = 10 + AutoScrollPosition.Y
            For Each page In _pages
                e.Graphics.DrawImage(page, 10 + AutoScrollPosition.X, y, page.Width, page.Height)
                y += page.Height + 10
            Next
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class

    ''' <summary>The preview pane under a tool strip whose button prints the report.</summary>
    Public Class C1PrintPreviewControl
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New()
            Controls.Add(PreviewPane)
            Dim tools As New ToolStrip With {.Dock = DockStyle.Top}
            tools.Items.Add("Imprimir", Nothing, AddressOf PrintClicked)
            Controls.Add(tools)
        End Sub

        Public ReadOnly Property PreviewPane As New C1PreviewPane With {.Dock = DockStyle.Fill}

        Public Property Document As Object
            Get
                Return PreviewPane.Document
            End Get
            Set(value As Object)
                PreviewPane.Document = value
            End Set
        End Property

        Private Sub PrintClicked(sender As Object, e As EventArgs)
            Dim report = TryCast(Document, Global.C1.C1Report.C1Report)
            If report Is Nothing Then Return
            Using dialog As New PrintDialog With {.Document = report.Document, .UseEXDialog = True}
                If dialog.ShowDialog() = DialogResult.OK Then report.Document.Print()
            End Using
        End Sub

        Private Sub BeginInit() Implements ISupportInitialize.BeginInit : End Sub
        Private Sub EndInit() Implements ISupportInitialize.EndInit : End Sub
    End Class
End Namespace
