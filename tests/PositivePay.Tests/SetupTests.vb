Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class SetupTests
    Inherits FormTest

    <Fact>
    Public Sub OkSavesTheDefaultsAndARestartShowsThem()
        SetUp("Sample Location Bank", "12345", "1001" & vbTab)
        Restart()
        Dim f As PositivePay.frmMain = MainForm()

        Assert.Equal("Source Folder : " & Folder, f.lblSourceFolder.Text)
        Assert.Equal("Destination Folder : " & Folder, f.lblDestinationFolder.Text)
        Assert.Equal("Bank : Sample Location Bank", f.lblBank.Text)
        Assert.Equal("Location : 12345", f.lblOther.Text)
        Assert.Equal("register.txt", f.txtSourceFile.Text)
        Assert.Equal("out.txt", f.txtDestinationFile.Text)
        Assert.False(f.txtSourceFolder.Visible)
        Assert.True(f.cmdConvert.Visible And f.cmdConvert.Enabled)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub CancelPutsTheSavedValuesBack()
        Dim f As PositivePay.frmMain = SetUp("Sample Comma Bank", "", "1001" & vbTab)
        Directory.CreateDirectory(Path.Combine(Folder, "other"))
        f.mnuSetup.PerformClick()
        f.txtSourceFolder.Text = Path.Combine(Folder, "other")
        f.cboBank.Text = "Sample Tab Bank"
        f.cmdConfigureCancel.PerformClick()

        Console.WriteLine(f.lblSourceFolder.Text & "|" & f.lblBank.Text & "|" & PositivePay.modPositivePay.m_strSourceFolder & "|" & PositivePay.modPositivePay.m_strBank & "|" & f.txtSourceFolder.Visible)
    End Sub

    <Fact>
    Public Sub FolderButtonsPickAFolder()
        Dim f As PositivePay.frmMain = MainForm()
        Directory.CreateDirectory(Path.Combine(Folder, "other"))
        f.txtSourceFolder.Text = Folder
        DialogAction = Sub(dialog)
                           CType(dialog, FolderBrowserDialog).SelectedPath = Path.Combine(Folder, "other")
                           CType(Field(dialog, "okButton"), Button).PerformClick()
                       End Sub
        f.cmdSourceFolder.PerformClick()
        Console.WriteLine(f.lblSourceFolder.Text & "|" & f.txtSourceFolder.Text)
    End Sub

End Class
