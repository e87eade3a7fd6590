Imports System.IO
Imports Xunit

Public Class ConvertTests
    Inherits FormTest

    ''' <summary>One row of a layout: the fields of a ppbd or ppbh row.</summary>
    Private Shared Function Column(ByVal input As Integer, ByVal type As String, ByVal size As Integer, ByVal mask As String,
                                   Optional ByVal noDecimals As Boolean = False, Optional ByVal noCommas As Boolean = False,
                                   Optional ByVal row As Integer = 1) As Object()
        Return {input, type, size, mask, noDecimals, noCommas, row, False}
    End Function

    ''' <summary>A layout that the test builds in place of the bank's rows.</summary>
    Private Shared Function Layout(ByVal ParamArray columns As Object()()) As ADODB.Recordset
        Dim rst As New ADODB.Recordset
        Dim names() As String = {"ColumnInput", "ColumnType", "ColumnSize", "ColumnMask", "ColumnNoDecimals", "ColumnNoCommas", "HdrRowNum", "ColumnAddQuotes"}
        Dim types() As ADODB.DataTypeEnum = {ADODB.DataTypeEnum.adInteger, ADODB.DataTypeEnum.adVarChar, ADODB.DataTypeEnum.adInteger, ADODB.DataTypeEnum.adVarChar,
                                             ADODB.DataTypeEnum.adBoolean, ADODB.DataTypeEnum.adBoolean, ADODB.DataTypeEnum.adInteger, ADODB.DataTypeEnum.adBoolean}
        For i As Integer = 0 To names.Length - 1
            rst.Fields.Append(names(i), types(i), 20)
        Next
        rst.Open()
        For Each values As Object() In columns
            rst.AddNew()
            For i As Integer = 0 To names.Length - 1
                rst.Fields(names(i)).Value = values(i)
            Next
        Next
        Return rst
    End Function

    <Fact>
    Public Sub FixedWidthBankWritesHeaderDetailsAndTrailer()
        Dim f As PositivePay.frmMain = SetUp("Sample Fixed Bank", "Payroll", Register)
        Dim progress As New List(Of String)
        AddHandler f._sbPositivePay_Panel1.TextChanged, Sub() progress.Add(f._sbPositivePay_Panel1.Text)

        ' The void check is left out of the trailer's count and total; the header line is counted.
        Assert.Equal({"H0123456789" & Today.ToString("MMddyyyy") & "SampleCo            ",
                      "01234567890000001001120126000000012345Acme Supply                   I2222",
                      "01234567890000001002120226000000100000Beta, Services                V2222",
                      "T000002000000012345000001000000100000", ""}, Convert(f))
        Assert.Contains("Reading the check file  0 % Complete", progress)
        Assert.Equal("Conversion done", f._sbPositivePay_Panel1.Text)
        Assert.Equal(0, f._sbPositivePay_Panel2.Value)
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub CommaBankSeparatesFieldsWithCommasAndQuotesThePayee()
        ' This bank combines void information, so the trailer counts and adds up the void check.
        Assert.Equal({"HDR,123456789," & Today.ToString("MM\/dd\/yyyy"),
                      "1001,12/01/2026,123.45,""Acme Supply"",",
                      "1002,12/02/2026,1000.00,""Beta, Services"",V",
                      "TRL,2,1123.45", ""}, Convert(SetUp("Sample Comma Bank", "", Register)))
    End Sub

    <Fact>
    Public Sub CommaQuoteBankQuotesEveryField()
        Assert.Equal({"""123456789"",""1001"",""20261201"",""123.45"",""Acme Supply"",""ISS""",
                      """123456789"",""1002"",""20261202"",""1,000.00"",""Beta, Services"",""VOI""", ""}, Convert(SetUp("Sample Quote Bank", "", Register)))
    End Sub

    <Fact>
    Public Sub TabBankSeparatesFieldsWithTabsAndWritesTheWholeAccountAndRoutingNumbers()
        Assert.Equal({"021000021" & vbTab & "123456789" & vbTab & "1001" & vbTab & "12/01/2026" & vbTab & "123.45" & vbTab & "CHK" & vbTab,
                      "021000021" & vbTab & "123456789" & vbTab & "1002" & vbTab & "12/02/2026" & vbTab & "1,000.00" & vbTab & "CHK" & vbTab & "V", ""},
                     Convert(SetUp("Sample Tab Bank", "", Register)))
    End Sub

    <Fact>
    Public Sub TwoLineBankWritesBothDetailLevelsForEachCheck()
        Assert.Equal({"10000001001      123.45", "20000001001ACME SUPPLY                   ",
                      "10000001002    1,000.00", "20000001002BETA, SERVICES                ", ""}, Convert(SetUp("Sample Two Line Bank", "", Register)))
    End Sub

    <Fact>
    Public Sub LocationBankClearsVoidAmountsAndTakesTheParameterFromTheRegisterWhenGiven()
        Dim lines() As String = Convert(SetUp("Sample Location Bank", "12345", Register.Concat(
            {"1003" & vbTab & "12/03/2026" & vbTab & "Cole" & vbTab & "50.00" & vbTab & "False" & vbTab & "CHK" & vbTab & vbTab & "777" & vbTab}).ToArray()))

        Assert.Equal({"00000010011201260000012345I12345",
                      "00000010021202260000000000V12345",
                      "00000010031203260000005000I00777",
                      "T000003000000017345", ""}, lines)
    End Sub

    <Fact>
    Public Sub AnEmptyEighthFieldWithItsTabLeavesTheParameterFromSetup()
        Dim lines() As String = Convert(SetUp("Sample Fixed Bank", "Payroll", Register(1), Register(3) & vbTab, Register(4) & vbTab))

        Assert.EndsWith("Acme Supply                   I2222", lines(1))
        Assert.EndsWith("Beta, Services                V2222", lines(2))
    End Sub

    <Fact>
    Public Sub ALastFieldWithNoTabAfterItRunsToTheLineEnd()
        Dim lines() As String = Convert(SetUp("Sample Tab Bank", "", "Account:" & vbTab & "123456789", "Bank:" & vbTab & "021-000-021",
            Register(3).Replace("CHK" & vbTab & vbTab, "C"), Register(4) & "777" & vbTab & "note"))

        Assert.Equal({String.Join(vbTab, "021000021", "123456789", "1001", "12/01/2026", "123.45", "C", ""),
                      String.Join(vbTab, "021000021", "123456789", "1002", "12/02/2026", "1,000.00", "CHK", "V"), ""}, lines)
    End Sub

    <Fact>
    Public Sub ColumnTypesFillCutAndFormatTheValue()
        Dim f As PositivePay.frmMain = SetUp("Sample Tab Bank", "", Register)
        PositivePay.modPositivePay.m_rstBanksDetail = Layout(
            Column(7, "const", 1, "D"),
            Column(4, "rjzf", 10, "0000000000", True, True),
            Column(1, "rjsf", 6, "~~~~~~"),
            Column(3, "ljsf", 12, "~~~~~~~~~~~~"),
            Column(9, "rjslz", 9, ""),
            Column(4, "nocm", 10, "~~~~~~~~~~", False, True),
            Column(2, "date", 10, "yyyy-mm-dd"),
            Column(2, "date", 6, "d/m/yy"),
            Column(4, "char", 10, "", True),
            Column(3, "charCAPS", 4, ""),
            Column(3, "other", 0, ""))

        Assert.Equal({String.Join(vbTab, "D", "0000012345", "  1001", "Acme Supply ", "21000021", "123.45    ", "2026-12-01", "1/12/26", "12345", "ACME", "Acme Supply"),
                      String.Join(vbTab, "D", "0000100000", "  1002", "Beta, Servic", "21000021", "1000.00  ", "2026-12-02", "2/12/26", "1,00000", "BETA", "Beta, Services"), ""},
                     Convert(f))
    End Sub

    <Fact>
    Public Sub VoidColumnTypesMarkTheVoidCheck()
        Dim f As PositivePay.frmMain = SetUp("Sample Tab Bank", "", Register)
        PositivePay.modPositivePay.m_rstBanksDetail = Layout(
            Column(5, "void", 4, "VOID"),
            Column(5, "TransVoid", 1, "NV"),
            Column(5, "TransVoidR", 1, "V^"),
            Column(5, "TransVoid1", 1, "~V"),
            Column(5, "TransVoid2", 2, "IIVV"),
            Column(5, "TransVoid2R", 2, "VD~~"),
            Column(5, "TransVoidType", 3, "ISSVOI"),
            Column(5, "TransVoidTypeR", 3, "VOIIS^"),
            Column(10, "rjzf", 8, "00000000", True, True))

        Assert.Equal({String.Join(vbTab, "", "N", "", " ", "II", "  ", "ISS", "IS", "00012345"),
                      String.Join(vbTab, "VOID", "V", "V", "V", "VV", "VD", "VOI", "VOI", "00000000"), ""}, Convert(f))
    End Sub

    <Fact>
    Public Sub HeaderTotalsCoverEveryCheckAndSecondHeaderAndTrailerLinesAreWrittenUnderTheFirst()
        Dim f As PositivePay.frmMain = SetUp("Sample Comma Bank", "", Register)
        PositivePay.modPositivePay.m_rstBanksHeader = Layout(
            Column(70, "char", 9, ""),
            Column(71, "char", 3, ""),
            Column(72, "char", 8, ""),
            Column(60, "char", 9, ""),
            Column(69, "const", 1, "X"),
            Column(81, "char", 3, "", row:=1),
            Column(84, "char", 8, "", row:=2),
            Column(87, "date", 6, "mmddyy", row:=2))

        Dim lines() As String = Convert(f)

        Assert.Equal({"123456789,2,1123.45", "123456789,X"}, lines.Take(2))
        Assert.Equal({"2", "1000.00,120226", ""}, lines.Skip(4))
    End Sub

    <Fact>
    Public Sub ABadAmountShowsTheErrorAndSavesNothing()
        Dim f As PositivePay.frmMain = SetUp("Sample Tab Bank", "", Register(3), Register(4).Replace("1,000.00", "1O00.00"))

        Assert.Null(Convert(f))
        Assert.Equal("Error: 13 " & ErrorToString(13), Assert.Single(Messages))
        Assert.Equal("Conversion cancelled", f._sbPositivePay_Panel1.Text)
    End Sub

    <Fact>
    Public Sub CancelStopsTheRunAndSavesNothing()
        Dim f As PositivePay.frmMain = SetUp("Sample Tab Bank", "", Register)
        AddHandler f._sbPositivePay_Panel1.TextChanged, Sub() If f.cmdConvertCancel.Visible Then f.cmdConvertCancel.PerformClick()

        Assert.Null(Convert(f))
        Assert.Equal("Conversion cancelled", f._sbPositivePay_Panel1.Text)
        Assert.True(f.cmdConvert.Visible)
    End Sub

End Class
