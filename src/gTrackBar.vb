' gTrackBar: a slider (track bar) control for PodPhone to PC. Its properties are the ones that
' Form1.Designer.vb sets on timeSlider (playback position) and sliderVolume (volume). The track,
' the slider button, the floating value, the label, the border and the focus rectangle are painted;
' the AButColor*, Arrow*, Tick*, UpDown*, ValueBox* and BrushDirection properties are only kept.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' Double-clicking the control in the designer creates a Scroll handler.
''' </summary>
<DefaultEvent("Scroll"), DefaultProperty("Value")>
Public Class gTrackBar
    Inherits Control

    Public Enum eBrushStyle
        Path
    End Enum

    ''' <summary>
    ''' Read by DrawButton to choose between an ellipse and a rectangle for the slider button.
    ''' </summary>
    Public Enum eShape
        Ellipse
        Rectangle
    End Enum

    Public Enum eTickType
        None
    End Enum

    Public Enum eValueBox
        None
    End Enum

    ''' <summary>Raised whenever Value changes, whether by code or by the user.</summary>
    Public Event ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>Raised only when the user changes Value with the mouse or the keyboard.</summary>
    Public Event Scroll(ByVal sender As Object, ByVal e As EventArgs)

    ''' <summary>
    ''' The setters keep _min no greater than _max, and SetValue keeps _value between them.
    ''' </summary>
    Private _min As Integer = 0
    Private _max As Integer = 100
    Private _value As Integer = 0
    ''' <summary>
    ''' True from a left-button press until the button is released; it selects the Down colours and
    ''' shows the floating value.
    ''' </summary>
    Private _dragging As Boolean
    ''' <summary>
    ''' True between MouseEnter and MouseLeave; it selects the Hover colours unless a drag is under
    ''' way.
    ''' </summary>
    Private _hover As Boolean

    Public Sub New()
        ' All drawing happens in OnPaint through a buffer. ResizeRedraw matters because the
        ' track's ends depend on Width and Height, and Selectable lets the control take focus and
        ' arrow keys.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                 ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor Or ControlStyles.Selectable, True)
    End Sub

#Region "Appearance properties"
    ' Plain stored values, read by OnPaint (the designer sets them before the first paint).
    Public Property AButColorA As Color = Color.CornflowerBlue
    Public Property AButColorB As Color = Color.Lavender
    Public Property AButColorBorder As Color = Color.SteelBlue
    Public Property ArrowColorDown As Color = Color.GhostWhite
    Public Property ArrowColorHover As Color = Color.DarkBlue
    Public Property ArrowColorUp As Color = Color.LightSteelBlue
    Public Property BorderColor As Color = Color.Black
    Public Property BorderShow As Boolean = False
    Public Property BrushDirection As LinearGradientMode = LinearGradientMode.Horizontal
    Public Property BrushStyle As eBrushStyle = eBrushStyle.Path
    ''' <summary>
    ''' Steps for PageUp/PageDown and for the arrow keys, applied in OnKeyDown.
    ''' </summary>
    Public Property ChangeLarge As Integer = 10
    Public Property ChangeSmall As Integer = 1
    Public Property ColorDown As Color = Color.CornflowerBlue
    Public Property ColorDownBorder As Color = Color.DarkSlateBlue
    Public Property ColorDownHiLt As Color = Color.AliceBlue
    Public Property ColorHover As Color = Color.RoyalBlue
    Public Property ColorHoverBorder As Color = Color.DarkBlue
    Public Property ColorHoverHiLt As Color = Color.White
    Public Property ColorUp As Color = SystemColors.ControlDarkDark
    Public Property ColorUpBorder As Color = Color.DarkBlue
    Public Property ColorUpHiLt As Color = Color.AliceBlue
    ''' <summary>
    ''' When True, the value is drawn next to the button while it is being dragged.
    ''' </summary>
    Public Property FloatValue As Boolean = False
    Public Property FloatValueFont As Font = Control.DefaultFont
    Public Property FloatValueFontColor As Color = Color.MediumBlue
    Public Property Label As String
    Public Property LabelAlighnment As StringAlignment = StringAlignment.Near
    Public Property LabelColor As Color = Color.MediumBlue
    Public Property LabelFont As Font = Control.DefaultFont
    Public Property LabelPadding As Padding = New Padding(3)
    Public Property LabelShow As Boolean = False
    ''' <summary>
    ''' Vertical puts Min at the bottom and Max at the top.
    ''' </summary>
    Public Property Orientation As Orientation = System.Windows.Forms.Orientation.Horizontal
    Public Property ShowFocus As Boolean = False
    Public Property SliderCapEnd As LineCap = LineCap.Round
    Public Property SliderCapStart As LineCap = LineCap.Round
    Public Property SliderColorHigh As Color = Color.DarkGray
    Public Property SliderColorLow As Color = Color.DodgerBlue
    ''' <summary>FocusScales of the button's gradient (each part clamped to 0..1 when painting).</summary>
    <TypeConverter(GetType(PointFConverter))>
    Public Property SliderFocalPt As PointF
    ''' <summary>Offset in pixels of the gradient's centre from the middle of the button.</summary>
    <TypeConverter(GetType(PointFConverter))>
    Public Property SliderHighlightPt As PointF
    Public Property SliderImage As Image
    Public Property SliderShape As eShape = eShape.Ellipse
    ''' <summary>
    ''' Besides the button's size, it sets how far the track ends stay from the control's edges.
    ''' </summary>
    Public Property SliderSize As Size = New Size(10, 10)
    ''' <summary>
    ''' Pen widths of the track's two parts; 0 skips that part.
    ''' </summary>
    Public Property SliderWidthHigh As Integer = 4
    Public Property SliderWidthLow As Integer = 4
    Public Property TickColor As Color = Color.DarkGray
    Public Property TickInterval As Integer = 10
    Public Property TickType As eTickType = eTickType.None
    Public Property TickWidth As Integer = 5
    Public Property UpDownAutoWidth As Boolean = True
    Public Property UpDownShow As Boolean = False
    Public Property UpDownWidth As Integer = 30
    Public Property ValueBox As eValueBox = eValueBox.None
    Public Property ValueBoxBackColor As Color = Color.White
    Public Property ValueBoxBorder As Color = SystemColors.ControlDarkDark
    Public Property ValueBoxFont As Font = Control.DefaultFont
    Public Property ValueBoxFontColor As Color = Color.MediumBlue
    Public Property ValueBoxShape As eShape = eShape.Rectangle
    Public Property ValueBoxSize As Size = New Size(30, 20)
#End Region

#Region "Value"
    ''' <summary>Lowest value; raising it above MaxValue moves MaxValue too. Value is re-clamped.</summary>
    Public Property MinValue As Integer
        Get
            Return _min
        End Get
        Set(ByVal v As Integer)
            ' Example: with a MaxValue of 100 and a value of 80, setting MinValue to 150 moves
            ' MaxValue and the value to 150 too. ValueChanged is raised, but Scroll is not.
            _min = v
            If _max < v Then _max = v
            SetValue(_value, False)
            Invalidate()
        End Set
    End Property

    ''' <summary>Highest value; lowering it below MinValue moves MinValue too. Value is re-clamped.</summary>
    Public Property MaxValue As Integer
        Get
            Return _max
        End Get
        Set(ByVal v As Integer)
            ' Example: setting MaxValue to 50 when the value is 80 clamps the value to 50. It
            ' raises ValueChanged, never Scroll, because the change comes from code.
            _max = v
            If _min > v Then _min = v
            SetValue(_value, False)
            Invalidate()
        End Set
    End Property

    Public Property Value As Integer
        Get
            Return _value
        End Get
        Set(ByVal v As Integer)
            ' Values set in code raise only ValueChanged, so Scroll handlers can tell them from
            ' the user's moves.
            SetValue(v, False)
        End Set
    End Property

    ' Clamps and stores a value; raises ValueChanged on a change, and Scroll too when the user made it.
    Private Sub SetValue(ByVal v As Integer, ByVal byUser As Boolean)
        ' The clamp comes before the comparison: setting 120 when the value already sits at a Max
        ' of 100 gives 100 again and raises nothing.
        v = Math.Max(_min, Math.Min(_max, v))
        If v = _value Then Return
        _value = v
        Invalidate()
        RaiseEvent ValueChanged(Me, EventArgs.Empty)
        If byUser Then RaiseEvent Scroll(Me, EventArgs.Empty)
    End Sub
#End Region

#Region "Geometry"
    Private ReadOnly Property IsVertical As Boolean
        Get
            Return Orientation = System.Windows.Forms.Orientation.Vertical
        End Get
    End Property

    ' Where Min (first) and Max (last) lie along the control's length; Vertical has Min at the bottom.
    Private Sub GetTrack(ByRef first As Single, ByRef last As Single)
        Dim length As Integer = If(IsVertical, Height, Width)
        Dim along As Integer = If(IsVertical, SliderSize.Height, SliderSize.Width)
        ' Half the larger of the button's length and the pen widths, plus 1, keeps the button
        ' inside the control. With a 10×10 button, pen widths of 4 and a width of 200, the track
        ' runs from 6 to 194.
        Dim margin As Single = Math.Max(Math.Max(along, 0), Math.Max(SliderWidthLow, SliderWidthHigh)) / 2.0F + 1
        If IsVertical Then
            ' Math.Max stops the ends from crossing on tiny controls: at a width of 8, both ends
            ' become 6 and the track shrinks to a point.
            first = Math.Max(margin, length - margin)
            last = margin
        Else
            first = margin
            last = Math.Max(margin, length - margin)
        End If
    End Sub

    Private Function ValuePos() As Single
        Dim first, last As Single
        GetTrack(first, last)
        ' An empty range puts the button at Min and avoids dividing by zero.
        If _max = _min Then Return first
        ' With the track running from 6 to 194, a value of 25 in 0..100 lies at 6 + 188 × 0.25 =
        ' 53.
        Return first + (last - first) * CSng(_value - _min) / (_max - _min)
    End Function

    Private Function ValueAt(ByVal pt As Point) As Integer
        Dim first, last As Single
        GetTrack(first, last)
        ' A track shrunk to a point maps every click to Min.
        If last = first Then Return _min
        ' The inverse of ValuePos: x = 100 on the 6..194 track gives 0.5, which means 50 in
        ' 0..100. When vertical, last is less than first, so a lower point gives a lower value.
        Dim f As Single = (If(IsVertical, pt.Y, pt.X) - first) / (last - first)
        ' The clamp holds drags beyond either end at Min or Max.
        f = Math.Max(0.0F, Math.Min(1.0F, f))
        Return _min + CInt(Math.Round(f * (_max - _min)))
    End Function
#End Region

#Region "Mouse and keyboard"
    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        ' Only the left button changes the value. Focus is taken so the keys work afterwards, and
        ' the value jumps to the point that was pressed.
        If e.Button <> MouseButtons.Left Then Return
        If CanFocus Then Focus()
        _dragging = True
        SetValue(ValueAt(e.Location), True)
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
        MyBase.OnMouseMove(e)
        ' A move changes the value only while a drag started here and the left button is still
        ' held.
        If _dragging AndAlso (e.Button And MouseButtons.Left) = MouseButtons.Left Then SetValue(ValueAt(e.Location), True)
    End Sub

    Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
        MyBase.OnMouseUp(e)
        ' The repaint brings back the Up or Hover colours and removes the floating value.
        _dragging = False
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
        MyBase.OnMouseEnter(e)
        _hover = True
        Invalidate()
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
        MyBase.OnMouseLeave(e)
        _hover = False
        Invalidate()
    End Sub

    Protected Overrides Function IsInputKey(ByVal keyData As Keys) As Boolean
        Select Case keyData And Keys.KeyCode
            ' Without this, the arrow keys would move the focus to other controls instead of
            ' reaching OnKeyDown.
            Case Keys.Left, Keys.Right, Keys.Up, Keys.Down
                Return True
        End Select
        Return MyBase.IsInputKey(keyData)
    End Function

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        Select Case e.KeyCode
            ' Left and Down always lower the value and Right and Up raise it, whatever the
            ' orientation; SetValue clamps every step.
            Case Keys.Left, Keys.Down : SetValue(_value - ChangeSmall, True)
            Case Keys.Right, Keys.Up : SetValue(_value + ChangeSmall, True)
            Case Keys.PageDown : SetValue(_value - ChangeLarge, True)
            Case Keys.PageUp : SetValue(_value + ChangeLarge, True)
            ' Other keys are left unhandled for the rest of the form.
            Case Else : Return
        End Select
        e.Handled = True
    End Sub

    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        MyBase.OnGotFocus(e)
        ' The repaint shows the focus rectangle or takes it away when ShowFocus is set.
        Invalidate()
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        MyBase.OnLostFocus(e)
        Invalidate()
    End Sub
#End Region

#Region "Painting"
    ''' <summary>
    ''' Drawn in order: label, track, button, floating value, border and focus rectangle, each over
    ''' the ones before it.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.AntiAlias

        If LabelShow AndAlso Not String.IsNullOrEmpty(Label) Then
            ' LabelPadding shrinks the area the label may use; with the default Padding(3), a
            ' 200×20 control leaves 194×14.
            Dim r As New Rectangle(LabelPadding.Left, LabelPadding.Top, Width - LabelPadding.Horizontal, Height - LabelPadding.Vertical)
            If r.Width > 0 AndAlso r.Height > 0 Then
                Using sf As New StringFormat(), b As New SolidBrush(LabelColor)
                    sf.Alignment = LabelAlighnment
                    sf.LineAlignment = StringAlignment.Center
                    g.DrawString(Label, LabelFont, b, r, sf)
                End Using
            End If
        End If

        ' The track: the low part from Min to the slider, the high part from there to Max.
        Dim first, last As Single
        GetTrack(first, last)
        Dim pos As Single = ValuePos()
        ' The track runs along the middle line across the control.
        Dim cross As Single = If(IsVertical, Width, Height) / 2.0F
        ' At Min, pos equals first, so the low part is skipped and no zero-length capped line is
        ' drawn; the same holds for the high part at Max.
        If pos <> first AndAlso SliderWidthLow > 0 Then
            Using p As New Pen(SliderColorLow, SliderWidthLow)
                p.StartCap = SliderCapStart
                DrawAlong(g, p, first, pos, cross)
            End Using
        End If
        If pos <> last AndAlso SliderWidthHigh > 0 Then
            Using p As New Pen(SliderColorHigh, SliderWidthHigh)
                p.EndCap = SliderCapEnd
                DrawAlong(g, p, pos, last, cross)
            End Using
        End If

        ' The slider button.
        Dim c As PointF = If(IsVertical, New PointF(cross, pos), New PointF(pos, cross))
        ' The button is centred on the value's position; the track margin keeps it inside the
        ' control.
        Dim btn As New RectangleF(c.X - SliderSize.Width / 2.0F, c.Y - SliderSize.Height / 2.0F, SliderSize.Width, SliderSize.Height)
        If btn.Width > 0 AndAlso btn.Height > 0 Then
            ' An image replaces the painted button and is stretched to SliderSize.
            If SliderImage IsNot Nothing Then
                g.DrawImage(SliderImage, btn)
            Else
                DrawButton(g, btn, c)
            End If
        End If

        ' The value beside the slider while the user drags it.
        If FloatValue AndAlso _dragging AndAlso FloatValueFont IsNot Nothing Then
            Dim text As String = _value.ToString()
            Dim sz As SizeF = g.MeasureString(text, FloatValueFont)
            Dim tp As PointF
            If IsVertical Then
                ' Vertical: the value goes above the button if it fits, otherwise below it.
                ' Horizontal: to the right if it fits, otherwise to the left.
                tp = New PointF(c.X - sz.Width / 2, If(btn.Top - sz.Height >= 0, btn.Top - sz.Height, btn.Bottom))
            Else
                tp = New PointF(If(btn.Right + sz.Width <= Width, btn.Right, btn.Left - sz.Width), c.Y - sz.Height / 2)
            End If
            Using b As New SolidBrush(FloatValueFontColor)
                g.DrawString(text, FloatValueFont, b, tp)
            End Using
        End If

        If BorderShow AndAlso Width > 1 AndAlso Height > 1 Then
            Using p As New Pen(BorderColor)
                ' Width - 1 and Height - 1 keep the right and bottom edges inside the client area.
                g.DrawRectangle(p, 0, 0, Width - 1, Height - 1)
            End Using
        End If

        If ShowFocus AndAlso Focused AndAlso Width > 2 AndAlso Height > 2 Then
            ControlPaint.DrawFocusRectangle(g, New Rectangle(1, 1, Width - 2, Height - 2))
        End If
    End Sub

    Private Sub DrawAlong(ByVal g As Graphics, ByVal p As Pen, ByVal a As Single, ByVal b As Single, ByVal cross As Single)
        If IsVertical Then
            g.DrawLine(p, cross, a, cross, b)
        Else
            g.DrawLine(p, a, cross, b, cross)
        End If
    End Sub

    ' Fills the button with a path gradient (HiLt colour in the centre) in the current state's colours.
    Private Sub DrawButton(ByVal g As Graphics, ByVal btn As RectangleF, ByVal c As PointF)
        ' Dragging takes precedence over hovering, and the Up colours are used otherwise.
        Dim fill As Color = ColorUp, hilt As Color = ColorUpHiLt, border As Color = ColorUpBorder
        If _dragging Then
            fill = ColorDown : hilt = ColorDownHiLt : border = ColorDownBorder
        ElseIf _hover Then
            fill = ColorHover : hilt = ColorHoverHiLt : border = ColorHoverBorder
        End If

        Using path As New GraphicsPath()
            If SliderShape = eShape.Ellipse Then path.AddEllipse(btn) Else path.AddRectangle(btn)
            ' The gradient is used only on buttons at least 2 pixels each way; smaller ones get a
            ' solid fill.
            If btn.Width >= 2 AndAlso btn.Height >= 2 Then
                Using b As New PathGradientBrush(path)
                    b.CenterColor = hilt
                    b.SurroundColors = New Color() {fill}
                    ' The centre is clamped to the button's bounds: with the button centred at
                    ' (50, 10), 10×10 in size, and a highlight offset of (-3, -3), it lies at (47,
                    ' 7).
                    b.CenterPoint = New PointF(Math.Max(btn.Left, Math.Min(btn.Right, c.X + SliderHighlightPt.X)),
                                               Math.Max(btn.Top, Math.Min(btn.Bottom, c.Y + SliderHighlightPt.Y)))
                    b.FocusScales = New PointF(Math.Max(0.0F, Math.Min(1.0F, SliderFocalPt.X)),
                                               Math.Max(0.0F, Math.Min(1.0F, SliderFocalPt.Y)))
                    g.FillPath(b, path)
                End Using
            Else
                Using b As New SolidBrush(fill)
                    g.FillPath(b, path)
                End Using
            End If
            ' The border is drawn after the fill, so it stays on top.
            Using p As New Pen(border)
                g.DrawPath(p, path)
            End Using
        End Using
    End Sub
#End Region

End Class
