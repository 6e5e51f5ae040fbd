' Provides a text converter for PointF values and an owner-drawn button that swaps among three
' images. PointFConverter writes a PointF as an invariant-culture "X, Y" string and parses such a
' string back, so a property grid can show and edit the value. ImageButton keeps one mouse state,
' which the mouse handlers set before invalidating the control. The Paint handler reads that state
' to pick the image, falling back to the normal image when the hover or pressed image is missing.
Imports System.ComponentModel
Imports System.Drawing.Design
Friend Class PointFConverter
    Inherits ExpandableObjectConverter
    Public Overrides Function CanConvertFrom(ByVal context As ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean

        ' Only strings are claimed here; other source types are left to the base converter.
        If sourceType Is GetType(String) Then
            Return True
        End If
        Return MyBase.CanConvertFrom(context, sourceType)

    End Function

    Public Overrides Function ConvertFrom(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object

        ' Non-string input skips parsing and yields the fixed point (-5, -2.5).
        If TypeOf value Is String Then

            Try

                Dim s As String = CType(value, String)
                Dim temp(2) As String

                ' Split keeps every comma-separated part, and parts beyond the second are ignored,
                ' so "1,2,3" gives (1, 2). A string with no comma gives one part, so reading
                ' temp(1) throws and the Catch below reports it.
                temp = Strings.Split(s, ",")
                If Not IsNothing(temp) Then
                    If IsNothing(temp(0)) Then
                        temp(0) = "-5"
                    End If
                    If IsNothing(temp(1)) Then
                        temp(1) = "-2.5"
                    End If

                    ' Numbers are read with a period as decimal separator in every culture, as
                    ' ConvertTo writes them, e.g. "3, 1.5" gives (3, 1.5).
                    Return New Drawing.PointF(Single.Parse(temp(0).Trim(), Globalization.CultureInfo.InvariantCulture), Single.Parse(temp(1).Trim(), Globalization.CultureInfo.InvariantCulture))
                End If

            Catch ex As Exception

                ' Any failure, whether a missing part or text that is not a number, is rethrown as
                ' an ArgumentException that carries the original text.
                Throw New ArgumentException("Can not convert '" & CType(value, String) _
                           & "' to type Corners")

            End Try

        Else

            Return New Drawing.PointF(-5, -2.5)

        End If
        Return MyBase.ConvertFrom(context, culture, value)

    End Function
    Public Overrides Function ConvertTo(ByVal context As ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object

        ' Only a PointF going to string is formatted here; every other pair goes to the base
        ' converter.
        If destinationType Is GetType(String) AndAlso TypeOf value Is Drawing.PointF Then

            Dim pt As Drawing.PointF = CType(value, Drawing.PointF)
            ' Invariant formatting writes (-5, -2.5) as "-5, -2.5", which ConvertFrom reads back
            ' unchanged in any culture.
            Return String.Format(Globalization.CultureInfo.InvariantCulture, "{0}, {1}", pt.X, pt.Y)

        End If

        Return MyBase.ConvertTo(context, culture, value, destinationType)

    End Function

End Class
Public Class ImageButton
    Private Enum eMouseState
        Normal
        Over
        Down
    End Enum

    Private imgHOver As Image
    Private imgPressed As Image
    Private imgNormal As Image
    ''' <summary>
    ''' The mouse handlers write this state and Paint reads it; it starts at Normal.
    ''' </summary>
    Private theState As eMouseState = eMouseState.Normal

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Property Image() As Image
        Get
            Return imgNormal
        End Get
        Set(ByVal value As Image)
            imgNormal = value
            ' Refresh repaints at once, so a new normal image shows immediately. The hover and
            ' pressed setters do not repaint, because their images appear only after a mouse event
            ' invalidates the control.
            Me.Refresh()
        End Set
    End Property

    Public Property HoverImage() As Image
        Get
            Return imgHOver
        End Get
        Set(ByVal value As Image)
            imgHOver = value
        End Set
    End Property

    Public Property PressedImage() As Image
        Get
            Return imgPressed
        End Get
        Set(ByVal value As Image)
            imgPressed = value
        End Set
    End Property

    Private Sub ImageButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        Dim g As Graphics = e.Graphics

        ' Each image is drawn at the top-left corner at its own size, not scaled to the control,
        ' so a larger image is clipped. Over and Down fall back to the normal image, and nothing
        ' is drawn when that is unset too.
        Select Case theState
            Case eMouseState.Normal
                If imgNormal IsNot Nothing Then
                    Dim r As New Rectangle(New Point(0, 0), imgNormal.Size)
                    g.DrawImage(imgNormal, r)
                End If

            Case eMouseState.Over
                If imgHOver IsNot Nothing Then
                    Dim r As New Rectangle(New Point(0, 0), imgHOver.Size)
                    g.DrawImage(imgHOver, r)

                Else
                    If imgNormal IsNot Nothing Then
                        Dim r As New Rectangle(New Point(0, 0), imgNormal.Size)
                        g.DrawImage(imgNormal, r)
                    End If
                End If

            Case eMouseState.Down
                If imgPressed IsNot Nothing Then
                    Dim r As New Rectangle(New Point(0, 0), imgPressed.Size)
                    g.DrawImage(imgPressed, r)

                Else
                    If imgNormal IsNot Nothing Then
                        Dim r As New Rectangle(New Point(0, 0), imgNormal.Size)
                        g.DrawImage(imgNormal, r)
                    End If

                End If

        End Select

    End Sub

    Private Sub ImageButton_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        theState = eMouseState.Down
        ' Invalidate only queues a repaint, so Paint runs later with the new state.
        Me.Invalidate()
    End Sub

    Private Sub ImageButton_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        theState = eMouseState.Over
        Me.Invalidate()
    End Sub


    Private Sub ImageButton_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        theState = eMouseState.Normal
        Me.Invalidate()
    End Sub

    Private Sub ImageButton_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        ' Release returns to Normal rather than Over, so the normal image shows while the pointer
        ' is still on the control, until it leaves and re-enters.
        theState = eMouseState.Normal
        Me.Invalidate()
    End Sub
End Class
