Imports System.IO
Imports System.Windows.Forms
Imports Xunit

Public Class WindowTests
    Inherits FormTest

    <Fact>
    Public Sub ViewShowsTheFileLastChosenAndHideGoesBack()
        ' The register line is tab-separated: number, date, payee, amount, "False", and a trailing
        ' tab.
        Dim f As PositivePay.frmMain = SetUp("Sample Tab Bank", "", "1001" & vbTab & "12/01/2026" & vbTab & "Acme" & vbTab & "5.00" & vbTab & "False" & vbTab)
        ' Clicking the source box makes View show the source file.
        Raise(f.txtSourceFile, "OnClick", EventArgs.Empty)
        f.cmdView.PerformClick()
        Assert.True(f.rtbView.Visible)
        ' StartsWith is used because the viewer may hold more text after the register line.
        Assert.StartsWith("1001" & vbTab & "12/01/2026" & vbTab & "Acme" & vbTab & "5.00" & vbTab & "False" & vbTab, f.rtbView.Text)
        Assert.Equal("Hide", f.cmdView.Text)
        ' Convert is disabled while the viewer is open.
        Assert.False(f.cmdConvert.Enabled)

        f.cmdView.PerformClick()
        Assert.False(f.rtbView.Visible)
        Assert.Equal("View", f.cmdView.Text)

        Convert(f)
        Raise(f.txtDestinationFile, "OnClick", EventArgs.Empty)
        Raise(f.txtDestinationFile, "OnDoubleClick", EventArgs.Empty)
        Assert.True(f.rtbView.Visible)
        ' In the Sample Tab Bank output, the payee and "False" are dropped and tabs surround
        ' number, date and amount.
        Assert.StartsWith(vbTab & vbTab & "1001" & vbTab & "12/01/2026" & vbTab & "5.00" & vbTab & vbTab, f.rtbView.Text)
    End Sub

    <Fact>
    Public Sub F1OpensTheHelpFileInTheViewer()
        Dim viewer As String = Path.Combine(Folder, "viewer")
        Dim shown As String = Path.Combine(Folder, "shown")
        ' The script writes its arguments to "shown". chmod +x makes it runnable. The test points
        ' MONO_HELP_VIEWER at it and expects F1 to pass the help file name.
        File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$@"" > """ & shown & """" & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)

        Raise(MainForm(), "OnKeyDown", New KeyEventArgs(Keys.F1))

        ' The viewer runs as a separate process, so the test polls for up to 10 seconds. AndAlso
        ' binds tighter than OrElse, so the loop stops when the file exists and is non-empty, or
        ' when time runs out.
        Dim until As Date = Now.AddSeconds(10)
        Do Until File.Exists(shown) AndAlso File.ReadAllText(shown) <> "" OrElse Now > until
            Threading.Thread.Sleep(50)
        Loop
        Assert.Equal("PositivePay.chm", File.ReadAllText(shown).Trim())
    End Sub

    <Fact>
    Public Sub AboutShowsTheNameAndVersionAndOkClosesIt()
        Dim seen As String = Nothing
        ' The About form blocks PerformClick while it is open. This Windows Forms timer ticks
        ' inside the dialog's message loop, records the labels, and clicks OK. ToList copies
        ' OpenForms so closing a form does not disturb the loop.
        Dim watch As New Timer With {.Interval = 50}
        AddHandler watch.Tick, Sub()
                                   For Each about As PositivePay.frmSplash In Application.OpenForms.OfType(Of PositivePay.frmSplash)().ToList()
                                       seen = about.lblAppName.Text & "|" & about.lblVersion.Text
                                       about.cmdOK.PerformClick()
                                   Next
                               End Sub
        watch.Start()
        MainForm().mnuHelpAbout.PerformClick()
        ' Dispose runs only after the modal form has closed and PerformClick has returned.
        watch.Dispose()

        Assert.Equal("Positive Pay|Version 1.0", seen)
        Assert.Empty(Application.OpenForms.OfType(Of PositivePay.frmSplash)())
    End Sub

    <Fact>
    Public Sub QuitSavesTheSettingsAndClosesTheWindow()
        Dim f As PositivePay.frmMain = SetUp("Sample Tab Bank", "", "1001" & vbTab)
        f.txtSourceFile.Text = "april.txt"

        f.cmdQuit.PerformClick()

        ' Quit disposes the form, and the restart shows the file name it saved.
        Assert.True(f.IsDisposed)
        Restart()
        Assert.Equal("april.txt", MainForm().txtSourceFile.Text)
    End Sub

    <Fact>
    Public Sub StatusBarShowsInsertTheClockAndHints()
        Dim f As PositivePay.frmMain = MainForm()
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Insert))
        ' Each Insert toggles Panel5, so two presses return it to disabled.
        Assert.True(f._sbPositivePay_Panel5.Enabled)
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Insert))
        Assert.False(f._sbPositivePay_Panel5.Enabled)

        ' The clock panel is cleared, and the loop calls DoEvents so pending UI events, such as a
        ' timer tick, can run while the test waits up to 3 seconds.
        f._sbPositivePay_Panel7.Text = ""
        Dim until As Date = Now.AddSeconds(3)
        Do While f._sbPositivePay_Panel7.Text = "" AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        ' Passing Nothing discards the parsed value, so only the fact that the text parses as a
        ' date is checked.
        Assert.True(Date.TryParse(f._sbPositivePay_Panel7.Text, Nothing))

        Raise(f.cmdView, "OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, 1, 1, 0))
        ' Hovering over View puts its hint in Panel1.
        Assert.Equal("View the source or destination file", f._sbPositivePay_Panel1.Text)
    End Sub

End Class
