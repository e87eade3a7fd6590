Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class FileTests
    Inherits FormTest

    ''' <summary>Types the whole path in the file dialog and clicks its Open button.</summary>
    Private Sub Choose(ByVal file As String)
        DialogAction = Sub(dialog)
                           CType(Field(dialog, "fileNameComboBox"), ComboBox).Text = file
                           CType(Field(dialog, "openSaveButton"), Button).PerformClick()
                       End Sub
    End Sub

    <Fact>
    Public Sub SourceFileButtonStoresTheNameRelativeToTheFolder()
        Dim f As PositivePay.frmMain = SetUp("Sample Comma Bank", "", "1001" & vbTab)
        File.WriteAllText(Path.Combine(Folder, "march.txt"), "")
        Choose(Path.Combine(Folder, "march.txt"))

        f.cmdSourceFile.PerformClick()

        Assert.Equal("march.txt", f.txtSourceFile.Text)
        Assert.Equal("march.txt", PositivePay.modPositivePay.m_strSourceFile)
    End Sub

    <Fact>
    Public Sub DestinationFileButtonAsksBeforeOverwriting()
        Dim f As PositivePay.frmMain = SetUp("Sample Comma Bank", "", "1001" & vbTab)
        File.WriteAllText(Path.Combine(Folder, "march.txt"), "")
        Choose(Path.Combine(Folder, "march.txt"))

        Answer = DialogResult.Cancel
        f.cmdDestinationFile.PerformClick()
        Assert.StartsWith("File " & Path.Combine(Folder, "march.txt") & " exists and will be overwritten", Assert.Single(Messages))
        Assert.Equal("out.txt", f.txtDestinationFile.Text)

        Answer = DialogResult.OK
        f.cmdDestinationFile.PerformClick()
        Assert.Equal(2, Messages.Count)
        Assert.Equal("march.txt", f.txtDestinationFile.Text)
        Assert.Equal("march.txt", PositivePay.modPositivePay.m_strDestinationFile)
    End Sub

End Class
