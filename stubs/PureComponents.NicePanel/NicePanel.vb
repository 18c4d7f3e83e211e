' Stand-in for the PureComponents.NicePanel control library, which can't be had here. NicePanel is a
' Panel that paints its header text and, when visible, its footer text; its header buttons close the
' form (where CloseButton is True) and raise Minimizing, minimizing the form unless cancelled. The
' style classes and enums hold only what the designers set: their values are kept, not drawn.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace PureComponents.NicePanel

    Public Enum BorderStyle
        CurvyCorners
        Etched
        Flat
        SeparatorPanel
        Shaded
        [Single]
        Solid
        ThinBorder
        ThreeD
    End Enum

    Public Enum CaptionAlign
        [Default]
        Left
        Center
    End Enum

    Public Enum ContainerImageSize
        Normal
        Original
        SizeNormal
        Small
        Stretch
    End Enum

    Public Enum FillStyle
        DarkLightVertical
        DiagonalBackward
        DiagonalForward
        Gradient
        HatchedGradient
        Horizontal
        HorizontalFading
        HorizontalGradient
        LeftRight
        LightDark
        LinearBottomTop
        LinearTopBottom
        MediumLight
        Solid
        SolidBackwardDiagonal
        SolidHorizontal
        TopBottom
        Vertical
        VerticalBump
        VerticalGradient
    End Enum

    Public Enum ImageClipArt
        None
        ArtNone
        Dot
        Find
        IconStar
        MailBox
        Shapes12
        XP
    End Enum

    Public Enum MouseMoveTarget
        Container
        ControlBorders
        Form
    End Enum

    Public Enum PanelHeaderSize
        Header
        Large
        Medium
        Normal
        Slim
        Small
        SmallHeader
        Thick
        Thin
    End Enum

    Public Enum Shape
        Rectangle
        RectangleSharp
        Rectangular
        Rounded
        RoundedCorners
        RoundedRectangle
        Standard
    End Enum

    Public Class ContainerImage
        Public Property Alignment As ContentAlignment
        Public Property ClipArt As ImageClipArt
        Public Property Image As Image
        Public Property Size As ContainerImageSize
        Public Property Transparency As Integer
    End Class

    Public Class HeaderImage
        Public Property ClipArt As ImageClipArt
        Public Property Image As Image
    End Class

    Public Class ContainerStyle
        Public Property BackColor As Color
        Public Property BaseColor As Color
        Public Property BorderColor As Color
        Public Property BorderStyle As BorderStyle
        Public Property CaptionAlign As CaptionAlign
        Public Property FadeColor As Color
        Public Property FillStyle As FillStyle
        Public Property FlashItemBackColor As Color
        Public Property FocusItemBackColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property Shape As Shape
    End Class

    Public Class PanelHeaderStyle
        Public Property BackColor As Color = SystemColors.ActiveCaption
        Public Property ButtonColor As Color = SystemColors.Control
        Public Property FadeColor As Color
        Public Property FillStyle As FillStyle
        Public Property FlashBackColor As Color
        Public Property FlashFadeColor As Color
        Public Property FlashForeColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color = SystemColors.ActiveCaptionText
        Public Property Size As PanelHeaderSize
    End Class

    Public Class PanelStyle
        Public Property ContainerStyle As New ContainerStyle
        Public Property HeaderStyle As New PanelHeaderStyle
        Public Property FooterStyle As New PanelHeaderStyle
    End Class

    Public Class NicePanel
        Inherits Panel

        Private Const HeaderHeight As Integer = 24
        Private Const FooterHeight As Integer = 20
        Private Const ButtonSize As Integer = 16
        Private _headerText As String = ""
        Private _footerText As String = ""
        Private _footerVisible As Boolean = True

        ''' <summary>Raised by the header's minimize button; the form is minimized unless it is cancelled.</summary>
        Public Event Minimizing As CancelEventHandler

        ''' <summary>
        ''' This stub only stores CollapseButton, ContextMenuButton, Resizable, IsExpanded,
        ''' ContainerImage and the header and footer images. It draws no such buttons or images and
        ''' never collapses or resizes the panel, whereas the library's panel acts on these
        ''' settings.
        ''' </summary>
        Public Property CloseButton As Boolean
        Public Property CollapseButton As Boolean
        Public Property ContainerImage As ContainerImage
        Public Property ContextMenuButton As Boolean
        Public Property FooterImage As HeaderImage
        Public Property HeaderImage As HeaderImage
        Public Property IsExpanded As Boolean = True
        Public Property MinimizeButton As Boolean
        Public Property MouseMoveTarget As MouseMoveTarget
        Public Property OriginalFooterVisible As Boolean
        Public Property OriginalHeight As Integer
        Public Property Resizable As Boolean
        Public Property Style As New PanelStyle

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
        End Sub

        Public Property HeaderText As String
            Get
                Return _headerText
            End Get
            Set(value As String)
                _headerText = value
                Invalidate()
            End Set
        End Property

        Public Property FooterText As String
            Get
                Return _footerText
            End Get
            Set(value As String)
                _footerText = value
                Invalidate()
            End Set
        End Property

        Public Property FooterVisible As Boolean
            Get
                Return _footerVisible
            End Get
            Set(value As Boolean)
                _footerVisible = value
                Invalidate()
            End Set
        End Property

        Private ReadOnly Property CloseBounds As Rectangle
            Get
                Return New Rectangle(Width - ButtonSize - 4, (HeaderHeight - ButtonSize) \ 2, ButtonSize, ButtonSize)
            End Get
        End Property

        Private ReadOnly Property MinimizeBounds As Rectangle
            Get
                Dim closeBox As Rectangle = CloseBounds
                If CloseButton Then closeBox.Offset(-ButtonSize - 4, 0)
                Return closeBox
            End Get
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            DrawBar(e.Graphics, New Rectangle(0, 0, Width, HeaderHeight), Style.HeaderStyle, HeaderText)
            If CloseButton Then DrawButton(e.Graphics, CloseBounds, "x")
            If MinimizeButton Then DrawButton(e.Graphics, MinimizeBounds, "_")
            If FooterVisible Then DrawBar(e.Graphics, New Rectangle(0, Height - FooterHeight, Width, FooterHeight), Style.FooterStyle, FooterText)
        End Sub

        Private Sub DrawBar(g As Graphics, bounds As Rectangle, barStyle As PanelHeaderStyle, text As String)
            Using back As New SolidBrush(barStyle.BackColor)
                g.FillRectangle(back, bounds)
            End Using
            TextRenderer.DrawText(g, text, If(barStyle.Font, Font), bounds, barStyle.ForeColor,
                                  TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        Private Sub DrawButton(g As Graphics, bounds As Rectangle, sign As String)
            Using back As New SolidBrush(Style.HeaderStyle.ButtonColor)
                g.FillRectangle(back, bounds)
            End Using
            TextRenderer.DrawText(g, sign, Font, bounds, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If CloseButton AndAlso CloseBounds.Contains(e.Location) Then
                FindForm()?.Close()
            ElseIf MinimizeButton AndAlso MinimizeBounds.Contains(e.Location) Then
                Dim args As New CancelEventArgs
                RaiseEvent Minimizing(Me, args)
                If Not args.Cancel AndAlso FindForm() IsNot Nothing Then FindForm().WindowState = FormWindowState.Minimized
            End If
        End Sub

    End Class

End Namespace
