''' <summary>
''' LED dot-matrix label: draws its Text in a font five dots high, each character six dot columns
''' wide (five for the glyph, one blank), every dot a DotWidth x DotHeight cell.
''' </summary>
Public Class lbDotMatrix
    Inherits System.Windows.Forms.Control

    'Gap between neighbouring dots, in pixels
    Public Enum SPACE
        SMALL = 1
    End Enum

    'Characters of the font, in the order of their glyphs in FontRows
    Private Const FontChars As String = "ABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789:.-/"
    'Row r of every glyph, five columns a glyph; # is a lit dot
    Private Shared ReadOnly FontRows() As String = { _
        ".###.####..########.##########.#####...######..####...##....#...##...#.###.####..###.####..##########...##...##...##...##...######.###...#..####.####.#...######.###.#####.###..###....................#", _
        "#...##...##....#...##....#....#....#...#..#......##..#.#....##.####..##...##...##...##...##......#..#...##...##...#.#.#..#.#....#.#..##.##......#....##...##....#........##...##...#..#...............#.", _
        "#########.#....#...#####.####.#..#######..#......####..#....#.#.##.#.##...#####.#.#.#####..###...#..#...##...##.#.#..#....#....#..#.#.#..#...###..###.#########.####....#..###..####...........###...#..", _
        "#...##...##....#...##....#....#...##...#..#..#...##..#.#....#...##..###...##....#..#.#..#.....#..#..#...#.#.#.##.##.#.#...#...#...##..#..#..#........#....#....##...#..#..#...#....#..#.............#...", _
        "#...#####..########.######.....#####...######.###.#...#######...##...#.###.#.....##.##...#####...#...###...#..#...##...#..#..#####.###..###.#########.....#####..###...#...###..###........#.......#...."}

    Private i_DotWidth As Integer = 2
    Private i_DotHeight As Integer = 2
    Private i_DotSpace As SPACE = SPACE.SMALL
    Private i_OnColor As Color = Color.Red
    Private i_OnColorShadow As Color = Color.DarkRed
    Private i_OffColor As Color = Color.Black
    Private i_OffColorShadow As Color = Color.Black
    Private i_AutoSize As Boolean = False

    Public Sub New()
        MyBase.New()
        'Black behind the dots, whatever the parent's colour
        Me.BackColor = Color.Black
        Me.DoubleBuffered = True
    End Sub

    Public Property DotWidth() As Integer
        Get
            Return i_DotWidth
        End Get
        Set(ByVal Value As Integer)
            i_DotWidth = Value
            FitText()
        End Set
    End Property

    Public Property DotHeight() As Integer
        Get
            Return i_DotHeight
        End Get
        Set(ByVal Value As Integer)
            i_DotHeight = Value
            FitText()
        End Set
    End Property

    Public Property DotSpace() As SPACE
        Get
            Return i_DotSpace
        End Get
        Set(ByVal Value As SPACE)
            i_DotSpace = Value
            Invalidate()
        End Set
    End Property

    Public Property OnColor() As Color
        Get
            Return i_OnColor
        End Get
        Set(ByVal Value As Color)
            i_OnColor = Value
            Invalidate()
        End Set
    End Property

    Public Property OnColorShadow() As Color
        Get
            Return i_OnColorShadow
        End Get
        Set(ByVal Value As Color)
            i_OnColorShadow = Value
            Invalidate()
        End Set
    End Property

    Public Property OffColor() As Color
        Get
            Return i_OffColor
        End Get
        Set(ByVal Value As Color)
            i_OffColor = Value
            Invalidate()
        End Set
    End Property

    Public Property OffColorShadow() As Color
        Get
            Return i_OffColorShadow
        End Get
        Set(ByVal Value As Color)
            i_OffColorShadow = Value
            Invalidate()
        End Set
    End Property

    'While True the control sizes itself to its text on each change
    Public Overrides Property AutoSize() As Boolean
        Get
            Return i_AutoSize
        End Get
        Set(ByVal Value As Boolean)
            i_AutoSize = Value
            FitText()
        End Set
    End Property

    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        FitText()
        MyBase.OnTextChanged(e)
    End Sub

    'Width 6 dots a character (an empty text takes one character), height 5 dots
    Private Sub FitText()
        If i_AutoSize Then
            Me.Size = New Size(6 * i_DotWidth * Math.Max(1, Len(Me.Text)), 5 * i_DotHeight)
        End If
        Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim TxtUp As String = UCase(Me.Text)
        Dim N As Integer
        Dim Col As Integer
        Dim Row As Integer
        Dim Glyph As Integer
        Dim Lit As Boolean
        Dim W As Integer = Math.Max(1, i_DotWidth - i_DotSpace)
        Dim H As Integer = Math.Max(1, i_DotHeight - i_DotSpace)
        'Dot and shadow brushes, unlit (0) and lit (1), made once a paint
        Dim Dots() As SolidBrush = {New SolidBrush(i_OffColor), New SolidBrush(i_OnColor)}
        Dim DotShadows() As SolidBrush = {New SolidBrush(i_OffColorShadow), New SolidBrush(i_OnColorShadow)}
        For N = 0 To Len(TxtUp) - 1
            ' A character outside the font, space included, draws as unlit dots.
            Glyph = FontChars.IndexOf(TxtUp.Chars(N))
            For Col = 0 To 5
                For Row = 0 To 4
                    Lit = Glyph >= 0 AndAlso Col < 5 AndAlso FontRows(Row).Chars(Glyph * 5 + Col) = "#"c
                    ' The shadow lies one pixel right and down, under the dot.
                    e.Graphics.FillRectangle(DotShadows(IIf(Lit, 1, 0)), (N * 6 + Col) * i_DotWidth + 1, Row * i_DotHeight + 1, W, H)
                    e.Graphics.FillRectangle(Dots(IIf(Lit, 1, 0)), (N * 6 + Col) * i_DotWidth, Row * i_DotHeight, W, H)
                Next Row
            Next Col
        Next N
        For N = 0 To 1
            Dots(N).Dispose()
            DotShadows(N).Dispose()
        Next N
        MyBase.OnPaint(e)
    End Sub
End Class
