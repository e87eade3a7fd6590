Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class SetupTests
    Inherits FormTest

    <Fact>
    Public Sub OkSavesTheDefaultsAndARestartShowsThem()
        Dim f As PositivePay.frmMain = SetUp("Sample Location Bank", "12345", "1001" & vbTab)
        Assert.Equal("Type the 5-digit location code.", f.lblBankNote.Text)

        Restart()
        ' f is reassigned so the assertions below read the form MainForm returns after Restart,
        ' not the one that was set up.
        f = MainForm()

        Assert.Equal("Source Folder : " & Folder, f.lblSourceFolder.Text)
        Assert.Equal("Destination Folder : " & Folder, f.lblDestinationFolder.Text)
        Assert.Equal("Bank : Sample Location Bank", f.lblBank.Text)
        Assert.True(f.lblBankNote.Visible)
        Assert.Equal("Type the 5-digit location code.", f.lblBankNote.Text)
        Assert.Equal("Location : 12345", f.lblOther.Text)
        Assert.Equal("register.txt", f.txtSourceFile.Text)
        Assert.Equal("out.txt", f.txtDestinationFile.Text)
        Assert.False(f.txtSourceFolder.Visible)
        Assert.True(f.cmdConvert.Visible And f.cmdConvert.Enabled)
        ' No message may have been recorded during setup, saving or the restart.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ParameterChosenFromTheListIsKeptOverARestart()
        SetUp("Sample Fixed Bank", "Payroll", Register)
        Assert.Equal("2222", PositivePay.modPositivePay.m_strOtherValue)

        Restart()
        Dim f As PositivePay.frmMain = MainForm()

        Assert.Equal("Account : Payroll", f.lblOther.Text)
        Assert.True(f.cmdConvert.Enabled)
        ' Convert(f)(1) is the second element of what Convert returns, and it must end with
        ' "I2222".
        Assert.EndsWith("I2222", Convert(f)(1))
    End Sub

    <Fact>
    Public Sub CancelPutsTheSavedValuesBack()
        Dim f As PositivePay.frmMain = SetUp("Sample Fixed Bank", "Payroll", Register)
        Directory.CreateDirectory(Path.Combine(Folder, "other"))
        ' These edits are made on the setup screen and then cancelled. Every value checked below
        ' must be the one saved by SetUp, including bank ID 1 for Sample Fixed Bank.
        f.mnuSetup.PerformClick()
        f.txtSourceFolder.Text = Path.Combine(Folder, "other")
        f.cboBank.Text = "Sample Location Bank"
        f.txtOther.Text = "12345"

        f.cmdConfigureCancel.PerformClick()

        Assert.Equal("Source Folder : " & Folder, f.lblSourceFolder.Text)
        Assert.Equal("Bank : Sample Fixed Bank", f.lblBank.Text)
        Assert.Equal(1, PositivePay.modPositivePay.m_intBankID)
        Assert.False(f.txtSourceFolder.Visible)
        Assert.Equal("Account : Payroll", f.lblOther.Text)
        Assert.EndsWith("I2222", Convert(f)(1))

        ' A saved bank without a parameter hides the cancelled bank's parameter label.
        SetUp("Sample Comma Bank", "", Register)
        f.mnuSetup.PerformClick()
        f.cboBank.Text = "Sample Location Bank"
        f.txtOther.Text = "12345"
        f.cmdConfigureCancel.PerformClick()
        ' Sample Comma Bank was saved with an empty parameter, so the parameter label stays hidden
        ' even though the cancelled choice needed a location code.
        Assert.False(f.lblOther.Visible)
    End Sub

    <Fact>
    Public Sub FolderButtonShowsThePickedFolder()
        Dim f As PositivePay.frmMain = MainForm()
        Directory.CreateDirectory(Path.Combine(Folder, "other"))
        ' The box starts at Folder, so a change to "other" can only come from the dialog.
        f.txtSourceFolder.Text = Folder
        ' The folder dialog is modal. The test installs an action that receives the dialog, sets
        ' SelectedPath, and clicks the control Field returns for "okButton", so the dialog closes
        ' with OK without a user.
        DialogAction = Sub(dialog)
                           CType(dialog, FolderBrowserDialog).SelectedPath = Path.Combine(Folder, "other")
                           CType(Field(dialog, "okButton"), Button).PerformClick()
                       End Sub

        f.cmdSourceFolder.PerformClick()

        Assert.Equal(Path.Combine(Folder, "other"), f.txtSourceFolder.Text)
        Assert.Equal("Source Folder : " & Path.Combine(Folder, "other"), f.lblSourceFolder.Text)
    End Sub

    <Fact>
    Public Sub ANonNumberParameterAndAnEmptyBankAreRefused()
        Dim f As PositivePay.frmMain = SetUp("Sample Location Bank", "12345", "1001" & vbTab)
        f.mnuSetup.PerformClick()

        f.txtOther.Text = "12a"
        ' Assert.Single demands exactly one message for "12a". m_strTextValue keeps the saved
        ' 12345, so the refused text is not stored.
        Assert.Equal("Sorry, only numbers are allowed.", Assert.Single(Messages))
        Assert.Equal("12345", PositivePay.modPositivePay.m_strTextValue)

        f.cboBank.Text = ""
        ' The empty bank adds a second message at index 1 and disables the OK button.
        Assert.Equal("You must select a bank", Messages(1))
        Assert.False(f.cmdConfigureOK.Enabled)
    End Sub

    <Fact>
    Public Sub TypingInTheBankListIsBlocked()
        ' After OnKeyPress the KeyChar is ChrW(27), which replaces the typed "x", so the letter
        ' never reaches the list.
        Dim e As New KeyPressEventArgs("x"c)
        Raise(MainForm().cboBank, "OnKeyPress", e)
        Assert.Equal(ChrW(27), e.KeyChar)
    End Sub

End Class
