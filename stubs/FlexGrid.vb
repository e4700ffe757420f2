' Stand-in for the MSFlexGrid ActiveX control (AxMSFlexGridLib, MSFlexGridLib), which cannot be
' hosted here. A grid drawn on screen that the user clicks in, any cell of it, with row 0 and
' column 0 shaded as headings, positions and widths in twips, and only the members and events the
' program uses.
Imports Microsoft.VisualBasic.Compatibility.VB6

Namespace MSFlexGridLib

    ''' <summary>
    ''' Only flexResizeColumns exists here, and its value is 0; in the library, flexResizeNone is 0
    ''' and flexResizeColumns is 1.
    ''' </summary>
    Public Enum AllowUserResizeSettings
        flexResizeColumns
    End Enum

End Namespace

Namespace AxMSFlexGridLib

    Public Class DMSFlexGridEvents_KeyPressEvent
        Public keyAscii As Short

        Public Sub New(ByVal keyAscii As Short)
            Me.keyAscii = keyAscii
        End Sub
    End Class

    Public Class AxMSFlexGrid
        Inherits OcxStandIn

        Private Const HeadingRows As Integer = 1
        Private Const RowHeightTwips As Integer = 240
        Private Const DefaultColWidthTwips As Integer = 960
        Private Const ResizeMargin As Integer = 3

        Private ReadOnly cells As New List(Of List(Of String))
        Private ReadOnly colWidths As New List(Of Integer)
        Private ReadOnly bar As New VScrollBar
        Private mRow As Integer
        Private mCol As Integer
        Private topRow As Integer
        Private resizingCol As Integer = -1

        ''' <summary>Raised for the cell being left, before Row or Col change.</summary>
        Public Event LeaveCell(ByVal sender As Object, ByVal e As EventArgs)
        ''' <summary>Raised for the new cell, after Row or Col changed.</summary>
        Public Event EnterCell(ByVal sender As Object, ByVal e As EventArgs)
        Public Event Scroll(ByVal sender As Object, ByVal e As EventArgs)
        Public Event KeyPressEvent(ByVal sender As Object, ByVal e As DMSFlexGridEvents_KeyPressEvent)

        Public Sub New()
            SetStyle(ControlStyles.Selectable Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
            bar.Dock = DockStyle.Right
            AddHandler bar.ValueChanged, AddressOf BarScrolled
            Controls.Add(bar)
            Rows = 2
            Cols = 2
        End Sub

        ''' <summary>
        ''' The stored value is never read, so column borders in the heading row can always be
        ''' dragged; the real grid allows no resizing unless this is set.
        ''' </summary>
        Public Property AllowUserResizing() As MSFlexGridLib.AllowUserResizeSettings

        Public Property Rows() As Integer
            Get
                Return cells.Count
            End Get
            Set(ByVal value As Integer)
                If value < 1 Then Throw New ArgumentException("Invalid Row value")
                Do While cells.Count < value
                    Dim line As New List(Of String)
                    For i As Integer = 1 To colWidths.Count
                        line.Add("")
                    Next
                    cells.Add(line)
                Loop
                If cells.Count > value Then cells.RemoveRange(value, cells.Count - value)
                If mRow >= value Then mRow = value - 1
                UpdateScrollBar()
            End Set
        End Property

        ''' <summary>
        ''' Cols is private here, while the real grid exposes Cols publicly.
        ''' </summary>
        Private Property Cols() As Integer
            Get
                Return colWidths.Count
            End Get
            Set(ByVal value As Integer)
                If value < 1 Then Throw New ArgumentException("Invalid Col value")
                Do While colWidths.Count < value
                    colWidths.Add(DefaultColWidthTwips)
                    For Each line As List(Of String) In cells
                        line.Add("")
                    Next
                Loop
                If colWidths.Count > value Then
                    colWidths.RemoveRange(value, colWidths.Count - value)
                    For Each line As List(Of String) In cells
                        line.RemoveRange(value, line.Count - value)
                    Next
                End If
                If mCol >= value Then mCol = value - 1
                Invalidate()
            End Set
        End Property

        Public Property Row() As Integer
            Get
                Return mRow
            End Get
            Set(ByVal value As Integer)
                MoveTo(value, mCol)
            End Set
        End Property

        Public Property Col() As Integer
            Get
                Return mCol
            End Get
            Set(ByVal value As Integer)
                MoveTo(mRow, value)
            End Set
        End Property

        ''' <summary>The text of the current cell.</summary>
        Public Overrides Property Text() As String
            Get
                Return cells(mRow)(mCol)
            End Get
            Set(ByVal value As String)
                cells(mRow)(mCol) = If(value, "")
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property CellLeft() As Integer
            Get
                Return CInt(PixelsToTwipsX(ColumnLeft(mCol)))
            End Get
        End Property

        Public ReadOnly Property CellTop() As Integer
            Get
                Return CInt(PixelsToTwipsY(RowTop(mRow)))
            End Get
        End Property

        Public ReadOnly Property CellWidth() As Integer
            Get
                Return colWidths(mCol)
            End Get
        End Property

        ''' <summary>
        ''' Every row is fixed at 240 twips here; the real grid lets each row's height be set
        ''' through RowHeight.
        ''' </summary>
        Public ReadOnly Property CellHeight() As Integer
            Get
                Return RowHeightTwips
            End Get
        End Property

        Public Function get_ColWidth(ByVal index As Integer) As Integer
            Return colWidths(index)
        End Function

        ''' <summary>
        ''' Any negative width throws here, while the real grid accepts -1 to restore the default
        ''' width.
        ''' </summary>
        Public Sub set_ColWidth(ByVal index As Integer, ByVal value As Integer)
            If value < 0 Then Throw New ArgumentException("Invalid column width")
            colWidths(index) = value
            Invalidate()
        End Sub


        Private Sub MoveTo(ByVal newRow As Integer, ByVal newCol As Integer)
            If newRow < 0 OrElse newRow >= Rows Then Throw New ArgumentException("Invalid Row value")
            If newCol < 0 OrElse newCol >= Cols Then Throw New ArgumentException("Invalid Col value")
            If newRow = mRow AndAlso newCol = mCol Then Return
            RaiseEvent LeaveCell(Me, EventArgs.Empty)
            mRow = newRow
            mCol = newCol
            Invalidate()
            RaiseEvent EnterCell(Me, EventArgs.Empty)
        End Sub

        Private ReadOnly Property RowHeight() As Integer
            Get
                Return CInt(TwipsToPixelsY(RowHeightTwips))
            End Get
        End Property

        Private Function ColumnWidth(ByVal index As Integer) As Integer
            Return CInt(TwipsToPixelsX(colWidths(index)))
        End Function

        Private Function ColumnLeft(ByVal index As Integer) As Integer
            Dim x As Integer = 0
            For i As Integer = 0 To index - 1
                x += ColumnWidth(i)
            Next
            Return x
        End Function

        Private Function RowTop(ByVal index As Integer) As Integer
            Return (index - topRow) * RowHeight
        End Function

        Private Function RowAt(ByVal y As Integer) As Integer
            Return Math.Min(topRow + y \ RowHeight, Rows)
        End Function

        Private Function ColAt(ByVal x As Integer) As Integer
            Dim left As Integer = 0
            For i As Integer = 0 To Cols - 1
                left += ColumnWidth(i)
                If x < left Then Return i
            Next
            Return Cols
        End Function

        Private Function ColumnBorderAt(ByVal x As Integer) As Integer
            Dim right As Integer = 0
            For i As Integer = 0 To Cols - 1
                right += ColumnWidth(i)
                If Math.Abs(x - right) <= ResizeMargin Then Return i
            Next
            Return -1
        End Function

        Private Function VisibleRows() As Integer
            Return Math.Max(1, ClientSize.Height \ RowHeight)
        End Function

        Private Sub UpdateScrollBar()
            bar.Visible = Rows > VisibleRows()
            bar.Minimum = 0
            bar.LargeChange = VisibleRows()
            bar.Maximum = Rows - 1
            If Not bar.Visible Then bar.Value = 0
            Invalidate()
        End Sub

        Private Sub BarScrolled(ByVal sender As Object, ByVal e As EventArgs)
            topRow = bar.Value
            Invalidate()
            RaiseEvent Scroll(Me, EventArgs.Empty)
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateScrollBar()
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If Not bar.Visible Then Return
            Dim wanted As Integer = bar.Value - Math.Sign(e.Delta) * 3
            bar.Value = Math.Max(bar.Minimum, Math.Min(wanted, bar.Maximum - bar.LargeChange + 1))
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim clickedRow As Integer = RowAt(e.Y)
            resizingCol = If(clickedRow < HeadingRows, ColumnBorderAt(e.X), -1)
            If resizingCol >= 0 Then Return
            Dim clickedCol As Integer = ColAt(e.X)
            ' A click on row 0 or column 0 makes that heading cell current here, which the real
            ' grid does not do for fixed cells.
            If clickedRow < Rows AndAlso clickedCol < Cols Then MoveTo(clickedRow, clickedCol)
        End Sub

        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If resizingCol >= 0 AndAlso e.Button = MouseButtons.Left Then
                Dim width As Integer = Math.Max(ResizeMargin * 2, e.X - ColumnLeft(resizingCol))
                colWidths(resizingCol) = CInt(PixelsToTwipsX(width))
                Invalidate()
            ElseIf RowAt(e.Y) < HeadingRows AndAlso ColumnBorderAt(e.X) >= 0 Then
                Cursor = Cursors.VSplit
            Else
                Cursor = Cursors.Default
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            resizingCol = -1
        End Sub

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            RaiseEvent KeyPressEvent(Me, New DMSFlexGridEvents_KeyPressEvent(CShort(AscW(e.KeyChar))))
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim h As Integer = RowHeight
            Dim format As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
            For r As Integer = 0 To Rows - 1
                If r < topRow Then Continue For
                Dim y As Integer = RowTop(r)
                If y > ClientSize.Height Then Exit For
                Dim x As Integer = 0
                For c As Integer = 0 To Cols - 1
                    Dim box As New Rectangle(x, y, ColumnWidth(c), h)
                    Dim isHeading As Boolean = r < HeadingRows OrElse c = 0
                    Dim isCurrent As Boolean = r = mRow AndAlso c = mCol
                    Dim fill As Color = If(isCurrent, SystemColors.Highlight, If(isHeading, SystemColors.Control, BackColor))
                    Using brush As New SolidBrush(fill)
                        g.FillRectangle(brush, box)
                    End Using
                    g.DrawRectangle(SystemPens.ControlDark, box)
                    Using brush As New SolidBrush(If(isCurrent, SystemColors.HighlightText, ForeColor))
                        g.DrawString(cells(r)(c), Font, brush, New RectangleF(box.X + 2, box.Y, box.Width - 4, box.Height), format)
                    End Using
                    x += box.Width
                Next
            Next
        End Sub

    End Class

End Namespace
