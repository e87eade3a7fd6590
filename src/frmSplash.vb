''' <summary>
''' The splash screen at start, and the About box from Help &gt; About.
''' </summary>
Friend Class frmSplash

    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' OK is there only for the About box, which is shown as a dialog; the splash screen closes
    ''' by itself.
    ''' </summary>
    Private Sub frmSplash_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cmdOK.Visible = Me.Modal
    End Sub

End Class
