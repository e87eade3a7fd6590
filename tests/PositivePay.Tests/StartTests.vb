Imports System.IO
Imports Xunit

Public Class StartTests
    Inherits FormTest

    <Fact>
    Public Sub FirstRunLoadsEveryBankCreatesDefaultsAndOpensSetup()
        Dim f As PositivePay.frmMain = MainForm()

        ' The banks must appear in exactly this order, because the assertion compares the
        ' sequences element by element.
        Assert.Equal({"Sample Fixed Bank", "Sample Comma Bank", "Sample Quote Bank", "Sample Tab Bank", "Sample Two Line Bank", "Sample Location Bank"}, f.cboBank.Items.Cast(Of String)())
        Assert.True(File.Exists(Path.Combine(ProgramFolder, "Defaults")))
        ' With no saved defaults, the setup controls are shown and Convert stays hidden.
        Assert.True(f.txtSourceFolder.Visible)
        Assert.True(f.cboBank.Visible)
        Assert.True(f.cmdConfigureOK.Visible)
        Assert.False(f.cmdConvert.Visible)
        Assert.Empty(Messages)
    End Sub

End Class
