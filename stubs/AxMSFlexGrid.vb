' Stand-in for the MSFlexGrid ActiveX control, which needs COM and is not to be had here: a grid
' of text cells under one fixed header row, with the members ctrDate calls. It draws each cell's
' text, font and back colour, and a click on a cell makes it the current cell and raises
' ClickEvent. Heights and widths are in twips, 15 to a pixel.
Namespace Global.AxMSFlexGridLib
    Public Class AxMSFlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private Class Cell
            Public Text As String = ""
            Public FontName As String
            Public BackColor As Color = Color.White
        End Class

        Private ReadOnly lstCells As New List(Of Cell())
        Private ReadOnly lstHeights As New List(Of Integer)
        Private ReadOnly intWidths(6) As Integer
        Private ReadOnly intAligns(6) As Integer

        Public Event ClickEvent As EventHandler
        Public Event DblClick As EventHandler
        Public Property ContainingControl As ContainerControl
        Public Property OcxState As AxHost.State
        Public Property Row As Integer
        Public Property Col As Integer

        Public Sub New()
            Rows = 1
        End Sub

        ''' <summary>
        ''' Cols is fixed at seven and is read-only in this stub, whereas MSFlexGrid lets a caller
        ''' set the number of columns.
        ''' </summary>
        Public ReadOnly Property Cols() As Integer
            Get
                Return intWidths.Length
            End Get
        End Property

        Public Property Rows() As Integer
            Get
                Return lstCells.Count
            End Get
            Set(ByVal value As Integer)
                Do While lstCells.Count > value
                    lstCells.RemoveAt(lstCells.Count - 1)
                    lstHeights.RemoveAt(lstHeights.Count - 1)
                Loop
                Do While lstCells.Count < value
                    Dim objRow(Cols - 1) As Cell
                    For i As Integer = 0 To Cols - 1
                        objRow(i) = New Cell
                    Next
                    lstCells.Add(objRow)
                    ' New rows start at zero height and take no space until RowHeight is set,
                    ' unlike MSFlexGrid, which gives every row a default height.
                    lstHeights.Add(0)
                Loop
                Invalidate()
            End Set
        End Property

        Public Property TextMatrix(ByVal intRow As Integer, ByVal intCol As Integer) As String
            Get
                Return lstCells(intRow)(intCol).Text
            End Get
            Set(ByVal value As String)
                lstCells(intRow)(intCol).Text = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' CellFontName, CellBackColor, RowHeight and ColWidth can only be set here, while
        ''' MSFlexGrid also lets each of them be read back.
        ''' </summary>
        Public WriteOnly Property CellFontName() As String
            Set(ByVal value As String)
                lstCells(Row)(Col).FontName = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property CellBackColor() As Color
            Set(ByVal value As Color)
                lstCells(Row)(Col).BackColor = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property RowHeight(ByVal intIndex As Integer) As Integer
            Set(ByVal value As Integer)
                lstHeights(intIndex) = value
                Invalidate()
            End Set
        End Property

        Public WriteOnly Property ColWidth(ByVal intIndex As Integer) As Integer
            Set(ByVal value As Integer)
                intWidths(intIndex) = value
                Invalidate()
            End Set
        End Property

        ' 4 centres the text; any other value puts it on the left.
        Public WriteOnly Property ColAlignment(ByVal intIndex As Integer) As Integer
            Set(ByVal value As Integer)
                intAligns(intIndex) = value
                Invalidate()
            End Set
        End Property

        ' Twips are added up before they are turned into pixels, so rounding does not pile up.
        Private Function Edge(ByVal lstTwips As IList(Of Integer), ByVal intCount As Integer) As Integer
            Dim intSum As Integer
            For i As Integer = 0 To intCount - 1
                intSum += lstTwips(i)
            Next
            Return intSum \ 15
        End Function

        Private Function CellBounds(ByVal intRow As Integer, ByVal intCol As Integer) As Rectangle
            Return Rectangle.FromLTRB(Edge(intWidths, intCol), Edge(lstHeights, intRow), Edge(intWidths, intCol + 1), Edge(lstHeights, intRow + 1))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            For intRow As Integer = 0 To Rows - 1
                For intCol As Integer = 0 To Cols - 1
                    Dim objCell As Cell = lstCells(intRow)(intCol)
                    Dim rect As Rectangle = CellBounds(intRow, intCol)
                    Using objFont As New Font(If(objCell.FontName, Font.Name), Font.Size), objBrush As New SolidBrush(If(intRow = 0, SystemColors.Control, objCell.BackColor))
                        e.Graphics.FillRectangle(objBrush, rect)
                        e.Graphics.DrawRectangle(Pens.Gray, rect)
                        TextRenderer.DrawText(e.Graphics, objCell.Text, objFont, rect, ForeColor, If(intAligns(intCol) = 4, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left) Or TextFormatFlags.VerticalCenter)
                    End Using
                Next
            Next
        End Sub

        ' A click on the fixed header row, like one outside the cells, leaves the current cell as it was.
        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            For intRow As Integer = 1 To Rows - 1
                For intCol As Integer = 0 To Cols - 1
                    If CellBounds(intRow, intCol).Contains(e.Location) Then
                        Row = intRow
                        Col = intCol
                        RaiseEvent ClickEvent(Me, EventArgs.Empty)
                        Return
                    End If
                Next
            Next
        End Sub

        Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
            MyBase.OnDoubleClick(e)
            RaiseEvent DblClick(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace
