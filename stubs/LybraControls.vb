' Stand-in for the outside library Lybra.Forms.Controls, which no package registry serves: the three
' controls that Form1 uses, with only the members that Form1.Designer.vb and Form1.vb call.
Imports System.Drawing.Drawing2D

Namespace Global.Lybra.Forms.Controls

    ''' <summary>
    ''' A button painted with a gradient, a border and an image. A ckeckButton flips Selected when
    ''' clicked; a RadioButton becomes Selected and clears the other RadioButtons of its OptionGroup
    ''' in the same parent. Both happen before the Click handlers run.
    ''' </summary>
    Public Class HoverGradientButton
        Inherits Control

        Public Enum HoverButtonType
            PushButton
            ckeckButton
            RadioButton
        End Enum

        Private mSelected As Boolean
        Private mHover As Boolean
        Private mImage As Image
        Private mImageSelected As Image
        Private mBackColor1 As Color = Color.White
        Private mBackColor2 As Color = Color.White

        Public Property ButtonType As HoverButtonType = HoverButtonType.PushButton
        Public Property OptionGroup As Integer
        Public Property BorderHover As Boolean
        Public Property BorderNormal As Boolean
        Public Property BorderHoverColor As Color = Color.Red
        Public Property BorderNormalColor As Color = Color.Blue
        Public Property HoverForeColor As Color = Color.Empty
        Public Property ToolTipActive As Boolean
        Public Property TextAlign As ContentAlignment = ContentAlignment.MiddleCenter
        Public Property ImageAlign As ContentAlignment = ContentAlignment.MiddleLeft

        Public Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Selected As Boolean
            Get
                Return mSelected
            End Get
            Set(ByVal value As Boolean)
                mSelected = value
                Invalidate()
            End Set
        End Property

        Public Property BackColor1 As Color
            Get
                Return mBackColor1
            End Get
            Set(ByVal value As Color)
                mBackColor1 = value
                Invalidate()
            End Set
        End Property

        Public Property BackColor2 As Color
            Get
                Return mBackColor2
            End Get
            Set(ByVal value As Color)
                mBackColor2 = value
                Invalidate()
            End Set
        End Property

        Public Property Image As Image
            Get
                Return mImage
            End Get
            Set(ByVal value As Image)
                mImage = value
                Invalidate()
            End Set
        End Property

        Public Property ImageSelected As Image
            Get
                Return mImageSelected
            End Get
            Set(ByVal value As Image)
                mImageSelected = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            Select Case ButtonType
                Case HoverButtonType.ckeckButton
                    Selected = Not Selected
                Case HoverButtonType.RadioButton
                    If Parent IsNot Nothing Then
                        For Each otro As Control In Parent.Controls
                            Dim boton As HoverGradientButton = TryCast(otro, HoverGradientButton)
                            If boton IsNot Nothing AndAlso boton IsNot Me AndAlso boton.ButtonType = HoverButtonType.RadioButton AndAlso boton.OptionGroup = OptionGroup Then
                                boton.Selected = False
                            End If
                        Next
                    End If
                    Selected = True
            End Select
            MyBase.OnClick(e)
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            mHover = True
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            mHover = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim zona As Rectangle = ClientRectangle
            If zona.Width <= 0 Or zona.Height <= 0 Then Return
            Using fondo As New LinearGradientBrush(zona, BackColor1, BackColor2, LinearGradientMode.Vertical)
                e.Graphics.FillRectangle(fondo, zona)
            End Using
            Dim dibujo As Image = Image
            If Selected And ImageSelected IsNot Nothing Then dibujo = ImageSelected
            Dim lado As Integer = Math.Min(16, zona.Height - 4)
            Dim marca As New Rectangle(4, (zona.Height - lado) \ 2, lado, lado)
            If ImageAlign = ContentAlignment.MiddleCenter Then marca.X = (zona.Width - lado) \ 2
            If dibujo IsNot Nothing Then e.Graphics.DrawImage(dibujo, marca)
            ' The art is blank here, so the state of an option button is drawn as a box, filled when Selected.
            If ButtonType <> HoverButtonType.PushButton Then
                marca.Inflate(-3, -3)
                If Selected Then e.Graphics.FillRectangle(New SolidBrush(BorderNormalColor), marca)
                e.Graphics.DrawRectangle(New Pen(BorderNormalColor), marca)
            End If
            Dim letra As Color = ForeColor
            If mHover And Not HoverForeColor.IsEmpty Then letra = HoverForeColor
            If Not Enabled Then letra = SystemColors.GrayText
            TextRenderer.DrawText(e.Graphics, Text, Font, zona, letra, FormatoTexto(TextAlign))
            If mHover And BorderHover Then
                e.Graphics.DrawRectangle(New Pen(BorderHoverColor), 0, 0, zona.Width - 1, zona.Height - 1)
            ElseIf BorderNormal Then
                e.Graphics.DrawRectangle(New Pen(BorderNormalColor), 0, 0, zona.Width - 1, zona.Height - 1)
            End If
        End Sub

        Friend Shared Function FormatoTexto(ByVal alineacion As ContentAlignment) As TextFormatFlags
            Dim formato As TextFormatFlags = TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine
            Select Case alineacion
                Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                    formato = formato Or TextFormatFlags.Left
                Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                    formato = formato Or TextFormatFlags.Right
                Case Else
                    formato = formato Or TextFormatFlags.HorizontalCenter
            End Select
            Return formato
        End Function
    End Class

    ''' <summary>
    ''' A panel that holds buttons, draws a border in BorderNormalColor when Border is set, and draws
    ''' its Text in its middle.
    ''' </summary>
    Public Class HoverButtonBand
        Inherits Panel

        Public Property AutoArrangMargin As Integer
        Public Property Border As Boolean
        Public Property BorderNormalColor As Color = Color.Blue

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, ForeColor, HoverGradientButton.FormatoTexto(ContentAlignment.MiddleCenter))
            If Border Then
                e.Graphics.DrawRectangle(New Pen(BorderNormalColor), 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
            End If
        End Sub
    End Class

    ''' <summary>
    ''' A panel whose background is a gradient from BackColor1 to BackColor2 in the Gradient direction.
    ''' </summary>
    Public Class GradientPanelXP
        Inherits Panel

        Public Property BackColor1 As Color = Color.White
        Public Property BackColor2 As Color = Color.White
        Public Property Gradient As LinearGradientMode = LinearGradientMode.Vertical

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            If ClientSize.Width <= 0 Or ClientSize.Height <= 0 Then Return
            Using fondo As New LinearGradientBrush(ClientRectangle, BackColor1, BackColor2, Gradient)
                e.Graphics.FillRectangle(fondo, ClientRectangle)
            End Using
        End Sub
    End Class
End Namespace
