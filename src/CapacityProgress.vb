' Draws a capacity gauge in layers: a cap image at each end, a stretched center image between
' them, then a tiled used image whose width follows Value's share of MinValue to MaxValue. The
' gauge is clipped to a rounded rectangle and outlined in ForeColor unless BorderStyle is None.
' Each property setter stores its value and calls Invalidate, so every change triggers a fresh
' OnPaint pass. WndProc skips background erasing so that only OnPaint draws.
Imports System.ComponentModel

<ToolboxItem(True)> _
Public Class CapacityProgress

    ''' <summary>
    ''' Corner size, used as the width and height of each arc's bounding square; OnPaint writes the
    ''' clamped value back here.
    ''' </summary>
    Private corner As Integer = 1
    Private currValue As Long = 0
    Private _minValue As Long = 0
    Private _maxValue As Long = 100

    Private leftCap As Image
    Private rightCap As Image
    Private center As Image
    Private used As Image
    Private clipPath As System.Drawing.Drawing2D.GraphicsPath

#Region "Properties"
    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'set true - reduce flick
        SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
    End Sub

    <Category("Appearance CapacityProgress"), Description("Set or Get image for left cap of free capacity")> _
    Public Property LeftCapImage() As Image
        Get
            Return leftCap
        End Get
        Set(ByVal Value As Image)
            leftCap = Value
            Me.Invalidate()
        End Set
    End Property

    <Category("Appearance CapacityProgress"), Description("Set or Get image for right cap of free capacity")> _
     Public Property RightCapImage() As Image
        Get
            Return rightCap
        End Get
        Set(ByVal Value As Image)
            rightCap = Value
            Me.Invalidate()
        End Set
    End Property

    <Description("Set or Get image for center cap of free capacity"), Category("Appearance CapacityProgress")> _
    Public Property CenterImage() As Image
        Get
            Return center
        End Get
        Set(ByVal Value As Image)
            center = Value
            Me.Invalidate()
        End Set
    End Property

    <Description("Set or get image for used capacity"), Category("Appearance CapacityProgress")> _
    Public Property UsedImage() As Image
        Get
            Return used
        End Get
        Set(ByVal Value As Image)
            used = Value
            Me.Invalidate()
        End Set
    End Property

    <Category("Appearance CapacityProgress"), Description("Set radius of corner")> _
    Public Property Radius() As Long
        Get
            Return corner
        End Get
        Set(ByVal Value As Long)
            ' CInt throws OverflowException for a Long outside the Integer range; values too large
            ' for the control are clamped later in OnPaint.
            corner = CInt(Value)
            Me.Invalidate()
        End Set
    End Property

    <Category("Appearance CapacityProgress"), Description("Set or Get value")> _
    Public Property Value() As Long
        Get
            Return currValue
        End Get
        Set(ByVal Value As Long)
            ' Not limited to the range; a value above MaxValue yields a fill wider than the
            ' control, which the clip path cuts off.
            currValue = Value
            Me.Invalidate()
        End Set
    End Property

    <Category("Appearance CapacityProgress"), Description("Set or Get minimum value")> _
    Public Property MinValue() As Long
        Get
            Return _minValue
        End Get
        Set(ByVal Value As Long)
            _minValue = Value
            Me.Invalidate()
        End Set
    End Property

    <Category("Appearance CapacityProgress"), Description("Set or Get value")> _
    Public Property MaxValue() As Long
        Get
            Return _maxValue
        End Get
        Set(ByVal Value As Long)
            _maxValue = Value
            Me.Invalidate()
        End Set
    End Property
#End Region

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)

        Dim g As Graphics = e.Graphics
        g.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        Dim topX As Integer = 0
        Dim centerWidth As Integer = Me.Width

        If Not leftCap Is Nothing Then
            ' The cap keeps its own width but is stretched to the control's height; the center
            ' area starts right after it.
            g.DrawImage(leftCap, New Rectangle(0, 0, leftCap.Width, Me.Height))
            topX = leftCap.Width
            centerWidth = Me.Width - leftCap.Width
        End If

        If Not rightCap Is Nothing Then
            ' Placed one pixel in from the right edge, matching the -1 inset of the clip path.
            g.DrawImage(rightCap, New Rectangle(Me.Width - rightCap.Width - 1, 0, rightCap.Width, Me.Height))
            centerWidth -= rightCap.Width
        End If

        If Not center Is Nothing Then
            Dim rect As RectangleF = New RectangleF(topX, 0, centerWidth, Me.Height)
            ' Only a 4-pixel-wide strip from the image's left side is sampled and stretched across
            ' the whole center area.
            Dim texRect As RectangleF = New RectangleF(0, 0, 4, center.Height)
            g.DrawImage(center, rect, texRect, GraphicsUnit.Pixel)
        End If

        'clip path to draw used and border
        If clipPath IsNot Nothing Then clipPath.Dispose()
        clipPath = New System.Drawing.Drawing2D.GraphicsPath
        Dim shorterSide As Integer = Math.Min(Me.Width, Me.Height)
        ' Example: a 200 by 20 control with Radius 50 gets shorterSide 20 and corner 10, and
        ' Radius then reads back 10.
        corner = CInt(Math.Min(corner, shorterSide / 2))
        ' Arcs run clockwise from top-left; CloseFigure joins them with straight edges, and the -1
        ' keeps the right and bottom edges inside the drawable area.
        clipPath.AddArc(0, 0, corner, corner, 180, 90)
        clipPath.AddArc(Me.Width - corner - 1, 0, corner, corner, 270, 90)
        clipPath.AddArc(Me.Width - corner - 1, Me.Height - corner - 1, corner, corner, 0, 90)
        clipPath.AddArc(0, Me.Height - corner - 1, corner, corner, 90, 90)
        clipPath.CloseFigure()
        g.SetClip(clipPath)

        If Not used Is Nothing Then
            Dim fraction As Single = currValue
            ' Fraction of the full control width: the value's share of the range from MinValue to
            ' MaxValue, none for an empty range. Example: Value 25, Min 0, Max 100 on a 705-pixel
            ' control gives 0.25, so 176 pixels.
            fraction = If(_maxValue = _minValue, 0, (fraction - _minValue) / (_maxValue - _minValue))
            Dim usedWidth As Integer = CInt(Me.Width * fraction)
            ' Tile repeats the image across the filled width instead of stretching it.
            Using brush As New TextureBrush(used, System.Drawing.Drawing2D.WrapMode.Tile)
                g.FillRectangle(brush, New Rectangle(0, 0, usedWidth, Me.Height))
            End Using
        End If

        ' The clip is cleared before the outline so the pen stroke along the path's edge is not
        ' trimmed by the path itself.
        g.ResetClip()
        If Me.BorderStyle <> BorderStyle.None Then
            Using pen As New Pen(Me.ForeColor)
                g.DrawPath(pen, clipPath)
            End Using
        End If
    End Sub

    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Dim handled As Boolean = False
        ' Message 20 is WM_ERASEBKGND; reporting 1 tells Windows the background is already erased,
        ' so the base never paints it and OnPaint covers the area alone.
        If m.Msg = 20 Then
            '0x0014  means redraw background
            m.Result = New IntPtr(1)
            Return
        ElseIf m.Msg = &HF Then
            '0x000F   wm_paint
        End If
        If Not handled Then
            MyBase.WndProc(m)
        End If
    End Sub

End Class
