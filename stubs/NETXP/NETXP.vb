' Stand-in for the NETXP control library, which can't be had here: the XP-style button and check
' box are the plain Windows Forms controls, and the tray icon is a component over NotifyIcon.
Imports System.Drawing
Imports System.Windows.Forms

Namespace NETXP.Controls
    Public Class XPButton
        Inherits Button
    End Class

    Public Class XPCheckBox
        Inherits CheckBox
    End Class
End Namespace

Namespace NETXP.Components
    Public Class NotifyIconEx
        Inherits System.ComponentModel.Component

        Private WithEvents _icon As New NotifyIcon

        Public Event DoubleClick As EventHandler

        Public Sub New()
            ' The icon leaves the tray when the program ends; left to its finalizer, Mono's X
            ' connection is already gone.
            AddHandler Application.ApplicationExit, Sub() _icon.Dispose()
        End Sub

        Public Property Icon As Icon
            Get
                Return _icon.Icon
            End Get
            Set(value As Icon)
                _icon.Icon = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return _icon.Text
            End Get
            Set(value As String)
                _icon.Text = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return _icon.Visible
            End Get
            Set(value As Boolean)
                _icon.Visible = value
            End Set
        End Property

        Private Sub _icon_DoubleClick(sender As Object, e As EventArgs) Handles _icon.DoubleClick
            RaiseEvent DoubleClick(Me, e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _icon.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class
End Namespace
