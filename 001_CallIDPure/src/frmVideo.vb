''' <summary>
''' Empty window; size and icon are set only by InitializeComponent.
''' </summary>
Public Class frmVideo

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

End Class
