' STAND-IN: a small replacement for the InstrumentationLib controls (Led and _CheckBox), written
' from what MainForm uses; the real library is not available here. It paints plain lamps and boxes.
Namespace InstrumentationLib

''' <summary>A round lamp painted in Color1 at the brightness Bright (0 dark, 255 full).</summary>
Public Class Led
    Inherits Control

    Public Enum myAlignGradient
        Horizontal
    End Enum

    Public Enum myEnumBorderStyle
        _3D
    End Enum

    Private _bright As Byte

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
    End Sub

    ''' <summary>
    ''' May be set from any thread. Off the UI thread only the value is kept: the owner marshals
    ''' the repaint (Invalidate), since the window handle belongs to the UI thread.
    ''' </summary>
    Public Property Bright As Byte
        Get
            Return _bright
        End Get
        Set(value As Byte)
            _bright = value
            If Not InvokeRequired Then Invalidate()
        End Set
    End Property

    Public Property Color1 As Color = Color.Lime
    Public Property Color2 As Color
    Public Property Border1Color1 As Color
    Public Property Border1Color2 As Color
    Public Property Border2Color1 As Color
    Public Property Border2Color2 As Color
    Public Property AlignGradient As myAlignGradient
    Public Property myBorderStyle As myEnumBorderStyle
    Public Property CompositingQuality As CompositingQuality
    Public Property SmoothingMode As SmoothingMode
    Public Property GammaCorrection As Boolean
    Public Property Password As String
    Public Property WidthBorder1 As Integer
    Public Property WidthBorder2 As Integer

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        e.Graphics.SmoothingMode = SmoothingMode
        Dim inset As Integer = WidthBorder1 + WidthBorder2
        Dim lamp As New Rectangle(inset, inset, Width - 2 * inset - 1, Height - 2 * inset - 1)
        Dim lit As Color = Color.FromArgb(CInt(Color1.R) * _bright \ 255, CInt(Color1.G) * _bright \ 255, CInt(Color1.B) * _bright \ 255)
        Using brush As New SolidBrush(lit)
            e.Graphics.FillEllipse(brush, lamp)
        End Using
        If inset > 0 Then
            Using pen As New Pen(Border1Color1, inset)
                e.Graphics.DrawEllipse(pen, lamp)
            End Using
        End If
    End Sub

End Class

''' <summary>A check box painted as a box with a round marker while Checked.</summary>
Public Class _CheckBox
    Inherits Control

    Public Enum myGradientStyle
        BackwardDiagonal
    End Enum

    Public Enum myLightStyle
        LightAndRaised
    End Enum

    Public Enum myMarkerStyle
        Roundness
    End Enum

    Private _checked As Boolean

    Public Event CheckedChanged As EventHandler

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
    End Sub

    Public Property Checked As Boolean
        Get
            Return _checked
        End Get
        Set(value As Boolean)
            If value = _checked Then Return
            _checked = value
            Invalidate()
            RaiseEvent CheckedChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property Bright As Byte
    Public Property CheckBoxBrushGrColor1 As Color
    Public Property CheckBoxBrushGrColor2 As Color
    Public Property CheckBoxLightGrColor1 As Color
    Public Property CheckBoxLightGrColor2 As Color
    Public Property CheckBoxPenColor As Color
    Public Property CheckBoxPenLightColor As Color
    Public Property CheckBoxPenWidth As Integer
    Public Property CheckBoxGradientStyle As myGradientStyle
    Public Property LightStyle As myLightStyle
    Public Property MarkerStyle As myMarkerStyle
    Public Property MarkerCenterPoint As Integer
    Public Property MarkerColor As Color
    Public Property MarkerColorLight As Color
    Public Property MarkerGrColor1 As Color
    Public Property MarkerGrColor2 As Color
    Public Property MarkerGrColorLight1 As Color
    Public Property MarkerGrColorLight2 As Color
    Public Property MarkerOtstup As Integer
    Public Property MarkerPenWidth As Integer
    Public Property CompositingQuality As CompositingQuality
    Public Property SmoothingMode As SmoothingMode
    Public Property GammaCorrection As Boolean
    Public Property Password As String

    Protected Overrides Sub OnClick(e As EventArgs)
        Checked = Not Checked
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        e.Graphics.SmoothingMode = SmoothingMode
        Dim box As New Rectangle(0, 0, Width - 1, Height - 1)
        Using brush As New LinearGradientBrush(box, CheckBoxBrushGrColor1, CheckBoxBrushGrColor2, LinearGradientMode.BackwardDiagonal)
            e.Graphics.FillRectangle(brush, box)
        End Using
        Using pen As New Pen(CheckBoxPenColor, CheckBoxPenWidth)
            e.Graphics.DrawRectangle(pen, box)
        End Using
        If _checked Then
            ' MarkerOtstup is the marker's margin as a percentage of the box.
            Dim margin As Integer = Width * MarkerOtstup \ 100
            Using brush As New SolidBrush(MarkerGrColor1)
                e.Graphics.FillEllipse(brush, margin, margin, Width - 2 * margin - 1, Height - 2 * margin - 1)
            End Using
        End If
    End Sub

End Class

End Namespace
