Imports Xunit

Public Class ConvertTests
    Inherits FormTest

    Private Shared ReadOnly Register() As String = {
        "Company: Sample-Co" & vbTab,
        "Account:" & vbTab & "123456789" & vbTab,
        "Bank:" & vbTab & "021-000-021" & vbTab,
        "1001" & vbTab & "12/01/2026" & vbTab & "Acme Supply" & vbTab & "123.45" & vbTab & "False" & vbTab & "CHK" & vbTab & vbTab & "1111" & vbTab,
        "1002" & vbTab & "12/02/2026" & vbTab & "Beta, Services" & vbTab & "1,000.00" & vbTab & "True" & vbTab & "CHK" & vbTab & vbTab & "1111" & vbTab}

    <Fact>
    Public Sub Probe()
        For Each bank As String In {"Sample Fixed Bank", "Sample Comma Bank", "Sample Quote Bank", "Sample Tab Bank", "Sample Two Line Bank", "Sample Location Bank"}
            Dim f As PositivePay.frmMain = SetUp(bank, If(bank = "Sample Fixed Bank", "Payroll", "54321"), Register)
            Dim lines() As String = Convert(f)
            Console.WriteLine(bank & " -> " & f.sbPositivePay.Items(0).Text)
            If lines IsNot Nothing Then Console.WriteLine(String.Join(Environment.NewLine, lines).Replace(vbTab, "<TAB>"))
            Console.WriteLine(String.Join(" | ", Messages))
            Messages.Clear()
            PositivePay.My.MyProject.Forms.frmMain = Nothing
        Next
    End Sub

End Class
