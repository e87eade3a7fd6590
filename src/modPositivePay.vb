Imports Microsoft.VisualBasic.Compatibility

Module modPositivePay

    Public Const READLINE As Long = -2

    Public m_strSourceFolder As String
    Public m_strSourceFile As String
    Public m_strDestinationFolder As String
    Public m_strDestinationFile As String
    ''' <summary>
    ''' Zero means no bank is selected.
    ''' </summary>
    Public m_intBankID As Short
    Public m_strBank As String
    Public m_bOther As Boolean

    ' BEGIN Header/Detail changes
    Public m_header_written_sw As Boolean
    ''' <summary>
    ''' ColumnInput values in the detail rows are matched against these codes. Code 7 has no Case in
    ''' WriteDetail and writes an empty column.
    ''' </summary>
    Private Enum ppInputFields
        ' These are constants for the m_rstBanksDetail ColumnInput field
        ppAccountNumber = 0
        ppCheckNumber = 1
        ppCheckDate = 2
        ppCheckPayee = 3
        ppCheckAmount = 4
        ppCheckVoid = 5
        ppCheckType = 6
        ppUndefined = 7
        ppBankOtherValue = 8
        ppRoutingNumber = 9
        ppCheckAmountExcludeVoid = 10

    End Enum
    ' END Header/Detail changes

    Private Enum ppHeaderFields
        ' These are constants for the Header file
        ppAccountNumber = 70
        ppTotalRecords = 71
        ppTotalChecksAmount = 72
        ppTotalVoidRecords = 73
        ppTotalVoidAmount = 74

        ppBankOtherValue = 75
        ppUndefined = 76
        '*** New ***
        ppRow2AccountNumber = 60
        ppRow2Constant = 69
        ppCompanyName = 78
        ppDate = 79
    End Enum
    Private Enum ppTrailerFields
        ' These are constants for the Trailer files
        ppAccountNumber = 80
        ppTotalRecords = 81
        ppTotalChecksAmount = 82
        ppTotalVoidRecords = 83
        ppTotalVoidAmount = 84
        ppBankOtherValue = 85
        ppUndefined = 86
        '*** New ***
        ppCheckDate = 87
        ppFiller = 88
    End Enum

    ' 2012.08.14
    Public m_strOtherLabel As String
    Public m_strComboValue As String
    Public m_strOtherValue As String
    Public m_strTextValue As String = ""

    ' Banks recordsets
    Public m_rstBanks As ADODB.Recordset
    Public m_rstBanksOther As ADODB.Recordset
    Public m_rstBanksHeader As ADODB.Recordset
    Public m_rstBanksDetail As ADODB.Recordset


    ' Output stream
    Public m_stmOutput As ADODB.Stream

    ' Run-time variables
    Public m_strAccountNumber As String
    Public m_strCheckNumber As String
    Public m_dteCheckDate As Date
    Public m_strVendor As String
    Public m_curAmountTotal As Decimal
    Public m_curVoidTotal As Decimal
    Public m_strAmount As String
    Public m_bVoid As Boolean
    Public m_strCheckType As String

    ''' <summary>
    ''' This counts written detail lines, plus the header line when BankHeaderIncluded is set.
    ''' </summary>
    Public m_lRecordCount As Integer
    Public m_lVoidRecordCount As Integer
    Public m_lCurrentHeaderRow As Integer

    Public m_strRoutingNumber As String
    Public m_strCompanyName As String
    Public m_lSaveCursor As System.Windows.Forms.Cursor
    Public m_lCurrentCursor As System.Windows.Forms.Cursor
    Public m_bProcess As Boolean
    ''' <summary>
    ''' Any value above 1 writes two detail lines per check.
    ''' </summary>
    Public m_BankDetailLevelCount As Integer = 1
    Public m_strBankNote As String = ""

    'BANK_IMPORT
    Public Sub ReadCheckFile()
        ' Description: Open the check file, read each line, and write it out as CHECK REGISTER type record
        '   Input: None
        '   Output: Output file containing CHECK REGISTER information
        '   Returns: None

        On Error GoTo ReadCheckFileErr

        Dim strText As String
        Dim intTextLen As Short
        Dim intTabCount As Short
        Dim intCurrentPosition As Short
        Dim intLastPosition As Short
        Dim intStringLength As Short
        Dim lPercent As Long
        Dim lOldPercent As Long

        Dim stmCheckFile As ADODB.Stream

        ' Initialize variables
        m_lRecordCount = 0 'This variable is incremented when each detail row is written, each header row is written, the total detail record count
        'is incremented if any check is void

        'BEGIN - 3812 changes
        'This variable is used for "combing" void checks, that is, when written-off checks get the same check number, when the bank
        'takes them out of circulation, the company voids the checks.  In this case only one check is written to the positive pay file.
        'This variable represents the total amount of voided transactions.  This amount is subtracted from the total amount
        'BEFORE the amount is written to the trailer
        m_curAmountTotal = 0 'This variable is incremented when each check is read
        'END - 3812 changes

        m_lVoidRecordCount = 0
        m_curVoidTotal = 0

        ' Cleared so that each run writes its header once.
        m_header_written_sw = False

        ' open source Stream
        stmCheckFile = New ADODB.Stream

        If m_strSourceFile <> "" Then   ' Open Source file
            With stmCheckFile
                .Type = ADODB.StreamTypeEnum.adTypeText
                .Charset = "ascii"
                .Open() ' Open object
                .LoadFromFile(m_strSourceFolder & "\" & m_strSourceFile) ' Load Source file into stream
                .Position = 0
            End With
        Else
            MsgBox("You must select a source file to convert", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, "Positive Pay")
            GoTo LeaveReadCheckFile
        End If


        'Provide for Header/Detail

        ' Create output stream
        m_stmOutput = New ADODB.Stream
        ' Construct output stream
        With m_stmOutput
            .Type = ADODB.StreamTypeEnum.adTypeText
            .Charset = "ascii"
            .Open()
            .Position = 0
        End With


        ' Read the file one line at a time and write it back out
        m_bProcess = True
        Do Until stmCheckFile.Position >= stmCheckFile.Size ' end of file
            ' Position and Size divide as Double, and the result is rounded into a Long.
            ' Incrementing the bar by the change since the last line keeps its total at the
            ' percentage read.
            lPercent = stmCheckFile.Position / stmCheckFile.Size * 100
            With frmMain
                ' We will increase the percentage by the same 
                ' amount as the increase in percent complete.
                ._sbPositivePay_Panel1.Text = My.Resources.ReadCheckFile1 & "  " & lPercent.ToString & " % Complete"
                ' Use the Increment method to increase the
                ._sbPositivePay_Panel2.Increment(lPercent - lOldPercent)
                ' Increment() moves the bar by the amount you tell it.
                lOldPercent = lPercent
            End With

            ' READLINE is ADO's adReadLine, so ReadText returns one line without its line
            ' separator. A line that does not end in a tab gets one, so that a last field with no
            ' tab after it still ends at a tab.
            strText = stmCheckFile.ReadText(READLINE) 'Line Separator
            If Microsoft.VisualBasic.Right(strText, 1) <> ChrW(9) Then strText = strText & ChrW(9)

            intTextLen = Len(strText)

            intTabCount = 0
            intCurrentPosition = 1
            intLastPosition = 1


            ' 2012.08.16
            m_strCheckNumber = ""
            m_strVendor = ""
            m_strAmount = ""
            m_bVoid = False
            m_strCheckType = ""

            ' Only lines starting with a digit are checks. Every other line, including an empty
            ' one, is checked for the Account, Bank and Company labels.
            If IsNumeric(Microsoft.VisualBasic.Left(strText, 1)) Then
                ' Bank Detail Processing for level count = 1
                Do While intCurrentPosition < intTextLen

                    ' The field length is the distance from the field start to the next tab. For
                    ' "1001" followed by a tab, the tab is at 5, giving a length of 4, and the
                    ' next field starts at 6.
                    intStringLength = InStr(intCurrentPosition, strText, ChrW(9)) - intLastPosition
                    intCurrentPosition = InStr(intCurrentPosition, strText, ChrW(9)) + 1 'chrW(009) Is a Tab
                    intTabCount = intTabCount + 1

                    ' Field n is the text before the nth tab. Field 7 and any field after 8 are
                    ' read but ignored.
                    Select Case intTabCount
                        Case 1 'Check Number
                            m_strCheckNumber = Microsoft.VisualBasic.Left(strText, intStringLength)

                        Case 2 'Issue Date
                            ' The issue date text is converted by the current culture's date
                            ' rules; text that does not parse raises and ends the run.
                            m_dteCheckDate = Mid(strText, intLastPosition, intStringLength)

                        Case 3 'Vendor
                            m_strVendor = Mid(strText, intLastPosition, intStringLength)

                        Case 4 ' Check Amount
                            m_strAmount = Mid(strText, intLastPosition, intStringLength)
                            ' Every check adds to the total, void or not. Voids are taken out
                            ' later according to the bank's settings.
                            m_curAmountTotal = m_curAmountTotal + CDec(m_strAmount)

                        Case 5 'Void - Set True if Yes
                            ' The text must convert to Boolean, such as True, False or a number.
                            ' Anything else raises an error and ends the run through
                            ' ReadCheckFileErr.
                            m_bVoid = Mid(strText, intLastPosition, intStringLength)

                        Case 6 'Check Type
                            m_strCheckType = Mid(strText, intLastPosition, intStringLength)

                        Case 8
                            ' Bank Other Value
                            m_strOtherValue = Mid(strText, intLastPosition, intStringLength)

                        Case Else 'remainder is not used for the positive pay process

                    End Select

                    intLastPosition = intCurrentPosition

                Loop ' For each tab delimited field in line of text from Check File

                'BEGIN - 3812 changes
                If m_bVoid Then 'Add up amount for void transaction and decrement void record count
                    m_curVoidTotal = m_curVoidTotal + CDec(m_strAmount)

                    m_lVoidRecordCount = m_lVoidRecordCount + 1 'Increment every time a check is void
                    ' For bank ID 13 the void amount is taken back out of the running total at
                    ' once. Clearing m_strAmount sends an empty amount to every amount column of
                    ' this check's detail line.
                    If m_intBankID = 13 Then ' Bank "Combines Void Checks" 
                        m_curAmountTotal = m_curAmountTotal - CDec(m_strAmount)
                        m_strAmount = "" 'Clear amount so check does not go through write check detail
                    End If
                End If
                'END - 3812 changes

                ' Provide for multiple Detail levels
                Dim rst As ADODB.Recordset
                rst = Nothing
                ' Added to support multiple Detail levels
                ' For now, we will support only one extra level (two total)
                ' If necessary, this can be enhanced to support any number of levels
                If m_BankDetailLevelCount > 1 Then
                    ' Bank Files can have multiple levels of detail.  m_BankDetailLevelCount is incremented for each
                    ' detail line for each level in the designer (see frmBankDataSource)  Each
                    ' occurance of WriteDetail represents one line.
                    rst = m_rstBanksDetail
                    rst.Filter = "BankID = " & m_intBankID.ToString & " AND DetailLevel = 1"
                    ' A False return from WriteDetail is turned into error vbObjectError + 1009,
                    ' which ends the run through ReadCheckFileErr without saving the output.
                    If WriteDetail(rst) = False Then
                        Err.Raise(vbObjectError + 1009, "WriteDetail", "Problem on check line " & m_lRecordCount)
                    End If
                    rst = m_rstBanksDetail
                    rst.Filter = "BankID = " & m_intBankID.ToString & " AND DetailLevel = 2"
                    If WriteDetail(rst) = False Then
                        Err.Raise(vbObjectError + 1009, "WriteDetail", "Problem on check line " & m_lRecordCount)
                    End If


                Else ' The typical case
                    If WriteDetail(m_rstBanksDetail) = False Then ' Write out the detail record
                        Err.Raise(vbObjectError + 1009, "WriteDetail", "Problem on check line " & m_lRecordCount)
                    End If
                End If

            Else ' Process a header or trailer line
                ' The label searches use binary compare, so they are case-sensitive. They are
                ' tried in order, so a line containing "Account:" is never checked for the other
                ' labels.
                If InStr(1, strText, "Account:", 0) > 0 Then
                    intCurrentPosition = InStr(1, strText, ChrW(9), 0) + 1 ' Tab delimited
                    intLastPosition = InStr(intCurrentPosition, strText, ChrW(9), 0) - 1 ' Tab delamited
                    m_strAccountNumber = Trim(Mid(strText, intCurrentPosition, intLastPosition - intCurrentPosition + 1))
                Else
                    If InStr(1, strText, "Bank:", 0) > 0 Then
                        intCurrentPosition = InStr(1, strText, ChrW(9), 0) + 1 ' Tab delimited
                        intLastPosition = InStr(intCurrentPosition, strText, ChrW(9), 0) - 1 ' Tab delamited
                        m_strRoutingNumber = Trim(Mid(strText, intCurrentPosition, intLastPosition - intCurrentPosition + 1))
                        m_strRoutingNumber = Replace(m_strRoutingNumber, "-", "")
                    Else
                        If InStr(1, strText, "Company:", 0) > 0 Then
                            ' The company name runs from the first space up to the first tab, then
                            ' dashes are removed.
                            intCurrentPosition = InStr(1, strText, " ", 0) ' Space delimited
                            intLastPosition = InStr(1, strText, ChrW(9), 0) ' Tab delamited
                            m_strCompanyName = Trim(Mid(strText, intCurrentPosition, intLastPosition - intCurrentPosition))
                            m_strCompanyName = Replace(m_strCompanyName, "-", "")
                        End If
                    End If
                End If
            End If

            ' Allow the user to cancel the process
            Application.DoEvents()
            If Not m_bProcess Then ' Stop button was pressed
                stmCheckFile.Close()
                m_stmOutput.Close()
                GoTo LeaveReadCheckFile
            End If

        Loop 'While CheckFile EOF

        'BEGIN 05.14.3812

        If CBool(m_rstBanks.Fields("BankHeaderIncluded").Value) Then
            m_lRecordCount = m_lRecordCount + 1
        End If

        ' When the bank does not combine void information, void checks come out of both the count
        ' and the amount. For example, 10 detail lines with 2 voids, totalling 1,000.00 of which
        ' 150.00 is void, give a trailer count of 8 and a total of 850.00.
        If Not m_rstBanks.Fields("BankCombineVoidInfo").Value Then
            m_lRecordCount = m_lRecordCount - m_lVoidRecordCount
            m_curAmountTotal = m_curAmountTotal - m_curVoidTotal
        End If

        'END 05.14.3812

        ' The header is built once every check is read, so that its totals cover the whole file,
        ' and is put in front of the detail lines.
        If m_rstBanks.Fields("BankHeader").Value And Not m_header_written_sw Then
            m_stmOutput.Position = 0
            strText = m_stmOutput.ReadText(ADODB.StreamReadEnum.adReadAll)
            m_stmOutput.Position = 0
            m_stmOutput.SetEOS()
            WriteHeader()
            m_stmOutput.WriteText(strText, ADODB.StreamWriteEnum.adWriteChar)
        End If

        'Provide for Header/Detail & trailers
        If CBool(m_rstBanks.Fields("BankTrailer").Value) Then
            WriteTrailer()
        End If

        stmCheckFile.Close()

        ' Save the stream to the destination file
        m_stmOutput.SaveToFile(m_strDestinationFolder & "\" & m_strDestinationFile, ADODB.SaveOptionsEnum.adSaveCreateOverWrite)
        m_stmOutput.Close()

LeaveReadCheckFile:

        Exit Sub

ReadCheckFileErr:
        ' Any error is reported once and the run ends without saving the output, as a stopped run.
        m_bProcess = False
        PPErrMsg(Err.Number, "ReadCheckFile")
        Resume LeaveReadCheckFile
        Resume

    End Sub

    'BANK_IMPORT
    Function WriteDetail(ByRef rstBankDetail As ADODB.Recordset) As Boolean
        ' Description: Write the output record to be imported by the banking system
        '	Input: None
        '   Output: None
        '   Returns: None

        On Error GoTo WriteDetailErr
        Dim bReturn As Boolean = False

        Dim sbOutput As System.Text.StringBuilder
        sbOutput = New System.Text.StringBuilder("")

        ' An empty filtered recordset is both BOF and EOF, and MoveFirst would raise on it. The
        ' move is made only when rows exist.
        If Not rstBankDetail.BOF Then
            rstBankDetail.MoveFirst()
        End If

        ' Comma-quote output opens with a quote, and each field is followed by quote, comma,
        ' quote. Dropping the last two characters leaves the closing quote: "A","B"," becomes
        ' "A","B".
        If m_rstBanks.Fields("BankCommaQuote").Value = True Then
            sbOutput.Append(ChrW(34))
        End If

        Do While Not rstBankDetail.EOF
            Select Case rstBankDetail.Fields("ColumnInput").Value

                Case ppInputFields.ppAccountNumber
                    sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), m_strAccountNumber, False))

                Case ppInputFields.ppCheckNumber
                    sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), m_strCheckNumber, False))

                Case ppInputFields.ppCheckDate
                    sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), CStr(m_dteCheckDate), False))

                Case ppInputFields.ppCheckPayee
                    ' The quotes are added outside AddField's value. AddQuotes makes AddField drop
                    ' fill tildes instead of turning them into spaces.
                    If rstBankDetail.Fields("ColumnAddQuotes").Value = True Then
                        sbOutput.Append(ChrW(34))
                    End If
                    sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), m_strVendor, CBool(rstBankDetail.Fields("ColumnAddQuotes").Value)))
                    If rstBankDetail.Fields("ColumnAddQuotes").Value = True Then
                        sbOutput.Append(ChrW(34))
                    End If

                Case ppInputFields.ppCheckAmount
                    sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), m_strAmount, False))

                Case ppInputFields.ppCheckAmountExcludeVoid
                    ' A void check writes an empty amount in this column, so zero-fill types give
                    ' the mask alone.
                    If m_bVoid Then
                        sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), "", False))
                    Else
                        sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), m_strAmount, False))
                    End If

                Case ppInputFields.ppCheckVoid
                    If rstBankDetail.Fields("ColumnAddQuotes").Value = True Then
                        sbOutput.Append(ChrW(34))
                    End If
                    ' CStr gives "True" or "False", which the void column types in AddField
                    ' convert back to Boolean.
                    sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), CStr(m_bVoid), False))
                    If rstBankDetail.Fields("ColumnAddQuotes").Value = True Then
                        sbOutput.Append(ChrW(34))
                    End If

                Case ppInputFields.ppCheckType
                    sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), m_strCheckType, False))

                Case ppInputFields.ppBankOtherValue
                    sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), m_strOtherValue, False))

                Case ppInputFields.ppRoutingNumber
                    sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), m_strRoutingNumber, False))

                ' Code 99 writes the user's own text value saved in the defaults file.
                Case 99
                    sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), m_strTextValue, False))
                    ' Define your own source field
                Case Else
                    ' Unknown input codes still write a column, built from the mask over an empty
                    ' value, so later columns keep their places.
                    sbOutput.Append(AddField(CStr(rstBankDetail.Fields("ColumnType").Value), CShort(rstBankDetail.Fields("ColumnSize").Value), CStr(rstBankDetail.Fields("ColumnMask").Value), CBool(rstBankDetail.Fields("ColumnNoDecimals").Value), CBool(rstBankDetail.Fields("ColumnNoCommas").Value), "", False))

            End Select 'Detail Type or Probably an Input Field

            If m_rstBanks.Fields("BankCSV").Value = True Then
                sbOutput.Append(",") ' Seperate fields with commas
            ElseIf m_rstBanks.Fields("BankCommaQuote").Value = True Then
                sbOutput.Append(ChrW(34) & "," & ChrW(34)) ' Seperate fields with quote delimited commas
            ElseIf m_rstBanks.Fields("BankTab").Value = True Then
                sbOutput.Append(ChrW(9))
            End If

            rstBankDetail.MoveNext()
            ' Next Column
        Loop


        ' The count goes up once per written line, not once per check. With two detail levels,
        ' each check adds 2 to the totals.
        m_lRecordCount = m_lRecordCount + 1

        ' Remove trailing separator
        If m_rstBanks.Fields("BankCSV").Value = True Then
            sbOutput.Remove(sbOutput.Length - 1, 1)
        ElseIf m_rstBanks.Fields("BankCommaQuote").Value = True Then
            sbOutput.Remove(sbOutput.Length - 2, 2)
        ElseIf m_rstBanks.Fields("BankTab").Value = True Then
            sbOutput.Remove(sbOutput.Length - 1, 1)
        End If

        ' Write the detail line to the output file (m_stmOutput)
        m_stmOutput.WriteText(sbOutput.ToString, ADODB.StreamWriteEnum.adWriteLine)


        bReturn = True
LeaveWriteDetail:
        Return bReturn

WriteDetailErr:
        ' The output stream is dropped on error; ReadCheckFile then raises and stops before
        ' saving.
        m_stmOutput = Nothing
        PPErrMsg(Err.Number, "WriteDetail")
        Resume LeaveWriteDetail
        Resume
        Return bReturn

    End Function

    ''' <summary>
    ''' Builds one or two header lines from the header recordset for the selected bank.
    ''' </summary>
    Function WriteHeader() As Boolean
        ' Description: Write the output record header to be imported by the banking system
        '   Input: None
        '   Output: None
        '   Returns: None

        On Error GoTo WriteHeaderErr

        Dim bReturn As Boolean = False
        ' The flag is set before the header is built, so ReadCheckFile does not call WriteHeader
        ' again even if this call fails.
        m_header_written_sw = True

        ' Construct the Header String to be written by traversing the recordset

        ' '70	10	t	Account Number
        ' '71	10	t	Total Number of Transactions
        ' '72	10	t	Total Checks Amount
        ' '73	10	t	Total Void Records
        ' '74	10	t	Total Void Amount
        '75	10  t   Bank defined field (Check Viewing)
        '76	10  t   Undefined
        Dim sbOutput As System.Text.StringBuilder
        sbOutput = New System.Text.StringBuilder("")

        Dim sbOutput2 As System.Text.StringBuilder
        sbOutput2 = New System.Text.StringBuilder("")

        ' The same header recordset supplies both header and trailer rows; only codes 60 to 79 and
        ' 99 are handled here. Codes with no Case here, such as 76, add nothing to the line.
        m_rstBanksHeader.MoveFirst()

        Do While Not m_rstBanksHeader.EOF

            Select Case m_rstBanksHeader.Fields("ColumnInput").Value

                Case ppHeaderFields.ppCompanyName
                    sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), _
                        CShort(m_rstBanksHeader.Fields("ColumnSize").Value), _
                        CStr(m_rstBanksHeader.Fields("ColumnMask").Value), _
                        CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), _
                        CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), _
                        m_strCompanyName, False))
                    ' Header fields get a separator only for CSV banks. Tab and comma-quote banks
                    ' get header fields run together.
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput.Append(",")
                    End If


                Case ppHeaderFields.ppDate
                    sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), _
                        CShort(m_rstBanksHeader.Fields("ColumnSize").Value), _
                        CStr(m_rstBanksHeader.Fields("ColumnMask").Value), _
                        CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), _
                        CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), _
                        CStr(Date.Today.Date), False))
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput.Append(",")
                    End If

                Case ppHeaderFields.ppAccountNumber 'This record is a constant

                    sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), m_strAccountNumber, False))
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput.Append(",")
                    End If

                Case ppHeaderFields.ppTotalRecords

                    sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_lRecordCount), False))
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput.Append(",")
                    End If

                Case ppHeaderFields.ppTotalChecksAmount

                    sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_curAmountTotal), False))
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput.Append(",")
                    End If

                Case ppHeaderFields.ppTotalVoidRecords

                    sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_lVoidRecordCount), False))
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput.Append(",")
                    End If

                Case ppHeaderFields.ppTotalVoidAmount

                    sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_curVoidTotal), False))
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput.Append(",")
                    End If

                Case ppHeaderFields.ppBankOtherValue
                    sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), m_strOtherValue, False))
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput.Append(",")
                    End If

                Case 77

                    sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), "", False))
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput.Append(",")
                    End If

                Case 99
                    sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), m_strTextValue, False))
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput.Append(",")
                    End If

                ' Codes 60 and 69 build a second header line. That line is written only if one of
                ' them is present.
                Case ppHeaderFields.ppRow2AccountNumber
                    sbOutput2.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), m_strAccountNumber, False))
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput2.Append(",")
                    End If


                Case ppHeaderFields.ppRow2Constant
                    sbOutput2.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), "", False))
                    If m_rstBanks.Fields("BankCSV").Value = True Then
                        sbOutput2.Append(",")
                    End If


            End Select
            m_rstBanksHeader.MoveNext()
        Loop

        ' Remove trailing separator
        If m_rstBanks.Fields("BankCSV").Value = True Then
            sbOutput.Remove(sbOutput.Length - 1, 1)
            If sbOutput2.Length > 0 Then
                sbOutput2.Remove(sbOutput2.Length - 1, 1)
            End If
        End If


        m_stmOutput.WriteText(sbOutput.ToString, ADODB.StreamWriteEnum.adWriteLine)
        If sbOutput2.Length > 0 Then
            m_stmOutput.WriteText(sbOutput2.ToString, ADODB.StreamWriteEnum.adWriteLine)
        End If

        bReturn = True

LeaveWriteHeader:
        Return bReturn

WriteHeaderErr:
        m_stmOutput = Nothing
        PPErrMsg(Err.Number, "WriteHeader")
        Resume LeaveWriteHeader
        Resume
        Return bReturn

    End Function

    ''' <summary>
    ''' Builds one or two trailer lines from the totals that stand once all checks are read.
    ''' </summary>
    Function WriteTrailer() As Boolean
        ' Description: Write the output record trailer to be imported by the positive pay system
        '   Input: None
        '   Output: None
        '   Returns: None

        On Error GoTo WriteTrailerErr
        Dim bReturn As Boolean = False

        ' Construct the Trailer String to be written by setting up the columns to mirror the start and end point of the original file

        ' '80	10	t	Account Number
        ' '81	10	t	Total Number of Transactions
        ' '82	10	t	Total Checks Amount
        ' '83	10	t	Total Void Records
        ' '84	10	t	Total Void Amount
        ' '85	10	t	Bank Defined Field
        ' '86	5	t	Constant assigned by Bank
        ' '87	6	d	Cutoff Date
        ' '88	57      Filler

        Dim sbOutput As System.Text.StringBuilder
        sbOutput = New System.Text.StringBuilder("")

        Dim sbOutput2 As System.Text.StringBuilder
        sbOutput2 = New System.Text.StringBuilder("")

        ' The trailer walks the same rows as the header but answers only codes 80 to 88. HdrRowNum
        ' 1 puts a column on the first trailer line, and any other value puts it on the second.
        m_rstBanksHeader.MoveFirst()

        Do While Not m_rstBanksHeader.EOF

            Select Case m_rstBanksHeader.Fields("ColumnInput").Value

                Case ppTrailerFields.ppAccountNumber

                    If m_rstBanksHeader.Fields("HdrRowNum").Value = 1 Then
                        sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), m_strAccountNumber, False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput.Append(",")
                        End If
                    Else
                        sbOutput2.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), m_strAccountNumber, False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput2.Append(",")
                        End If
                    End If

                Case ppTrailerFields.ppTotalRecords
                    If m_rstBanksHeader.Fields("HdrRowNum").Value = 1 Then
                        sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_lRecordCount), False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput.Append(",")
                        End If
                    Else
                        sbOutput2.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_lRecordCount), False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput2.Append(",")
                        End If

                    End If

                Case ppTrailerFields.ppTotalChecksAmount
                    If m_rstBanksHeader.Fields("HdrRowNum").Value = 1 Then
                        sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_curAmountTotal), False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput.Append(",")
                        End If
                    Else
                        sbOutput2.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_curAmountTotal), False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput2.Append(",")
                        End If

                    End If

                Case ppTrailerFields.ppTotalVoidRecords
                    If m_rstBanksHeader.Fields("HdrRowNum").Value = 1 Then
                        sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_lVoidRecordCount), False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput.Append(",")
                        End If
                    Else
                        sbOutput2.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_lVoidRecordCount), False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput2.Append(",")
                        End If

                    End If

                Case ppTrailerFields.ppTotalVoidAmount
                    If m_rstBanksHeader.Fields("HdrRowNum").Value = 1 Then
                        sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_curVoidTotal), False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput.Append(",")
                        End If
                    Else
                        sbOutput2.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_curVoidTotal), False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput2.Append(",")
                        End If
                    End If

                Case ppTrailerFields.ppBankOtherValue
                    If m_rstBanksHeader.Fields("HdrRowNum").Value = 1 Then
                        sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), m_strOtherValue, False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput.Append(",")
                        End If
                    Else
                        sbOutput2.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), m_strOtherValue, False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput2.Append(",")
                        End If
                    End If

                Case ppTrailerFields.ppCheckDate
                    If m_rstBanksHeader.Fields("HdrRowNum").Value = 1 Then
                        ' After the loop, m_dteCheckDate holds the date of the last check read.
                        sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_dteCheckDate), False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput.Append(",")
                        End If
                    Else
                        sbOutput2.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), CStr(m_dteCheckDate), False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput2.Append(",")
                        End If
                    End If

                Case ppTrailerFields.ppFiller
                    If m_rstBanksHeader.Fields("HdrRowNum").Value = 1 Then
                        sbOutput.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), "", False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput.Append(",")
                        End If
                    Else
                        sbOutput2.Append(AddField(CStr(m_rstBanksHeader.Fields("ColumnType").Value), CShort(m_rstBanksHeader.Fields("ColumnSize").Value), CStr(m_rstBanksHeader.Fields("ColumnMask").Value), CBool(m_rstBanksHeader.Fields("ColumnNoDecimals").Value), CBool(m_rstBanksHeader.Fields("ColumnNoCommas").Value), "", False))
                        If m_rstBanks.Fields("BankCSV").Value = True Then
                            sbOutput2.Append(",")
                        End If
                    End If

            End Select 'Detail Type or Input Field

            m_rstBanksHeader.MoveNext()
            ' Next Column

        Loop

        ' Remove trailing separator
        If m_rstBanks.Fields("BankCSV").Value = True Then
            sbOutput.Remove(sbOutput.Length - 1, 1)
            If sbOutput2.Length > 0 Then
                sbOutput2.Remove(sbOutput2.Length - 1, 1)
            End If

        End If


        m_stmOutput.WriteText(sbOutput.ToString, ADODB.StreamWriteEnum.adWriteLine)
        If sbOutput2.Length > 0 Then
            m_stmOutput.WriteText(sbOutput2.ToString, ADODB.StreamWriteEnum.adWriteLine)
        End If

        bReturn = True

LeaveWriteTrailer:
        Return bReturn

WriteTrailerErr:
        m_stmOutput = Nothing
        PPErrMsg(Err.Number, "WriteTrailer")
        Resume LeaveWriteTrailer
        Resume
        Return bReturn

    End Function
   
    'GLOBAL
    Public Function LoadDefaults() As Boolean
        ' Description: Open and read rows saved in positive pay defaults file
        '   Input: None
        '   Output: None
        '   Returns: Boolean - True Success, Flase Failure

        On Error GoTo LoadDefaultsErr

        Dim bReturn As Boolean = False
        Dim rst As ADODB.Recordset

        ' With no defaults file, an empty one is created and False is returned, so nothing is
        ' loaded on a new install.
        If Dir(My.Application.Info.DirectoryPath & "\Defaults", vbNormal) = "" Then
            CreateDefaults()
            Return bReturn '  This is a new install
        End If

        rst = New ADODB.Recordset
        With rst
            ' 256 is ADO's adCmdFile, so the source is opened as a persisted recordset file.
            .Open(My.Application.Info.DirectoryPath & "\Defaults", "Provider=MSPersist", ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified, 256)
            ' A freshly created defaults file has no rows, so LoadDefaults returns False without
            ' loading anything.
            If Not .BOF And Not .EOF Then

                .MoveFirst()
                ' A file missing any expected field is deleted and recreated empty, which discards
                ' all saved settings, and False is returned.
                If ValidateDefaultsFileContents() Then

                    ' Appending an empty string turns a Null field into an empty string.
                    m_strSourceFolder = .Fields("SourceFolder").Value & ""
                    m_strSourceFile = .Fields("SourceFile").Value & ""
                    m_strDestinationFolder = .Fields("DestinationFolder").Value & ""
                    m_strDestinationFile = .Fields("DestinationFile").Value & ""

                    'Defaults - Get Bank ID from file
                    m_intBankID = .Fields("Bank").Value

                    ' Bank ID 0 means no bank has been chosen. The banks filter and bank settings
                    ' are then left as they were.
                    If m_intBankID <> 0 Then
                        ' The filter moves to the first row for this bank, and the fields below
                        ' are read from that row.
                        m_rstBanks.Filter = "BankID = " & CStr(m_intBankID)
                        ' Defaults - Get Bank description
                        m_strBank = CStr(m_rstBanks.Fields("BankName").Value)
                        'BANK_IMPORT
                        If m_rstBanks.Fields("BankDetailLevelCount").Value.ToString <> "" Then
                            m_BankDetailLevelCount = m_rstBanks.Fields("BankDetailLevelCount").Value
                        End If
                        m_strBankNote = m_rstBanks.Fields("BankNote").Value.ToString

                    End If

                    m_rstBanksDetail.Filter = "BankID = " & CStr(m_intBankID)


                    If m_rstBanks.Fields("BankHeader").Value Or m_rstBanks.Fields("BankTrailer").Value Then
                        m_rstBanksHeader.Filter = "BankID = " & CStr(m_intBankID)
                    End If

                    ' Display the bank other (text or combo) value
                    m_bOther = .Fields("BankOther").Value
                    If m_bOther Then 'True from a prior save
                        'Select Case Case of banks that have a ComboValue
                        If m_intBankID = 0 Then
                            ' set the combobox string to blank
                            m_strComboValue = ""
                        Else

                            '*** Depricated
                            If m_intBankID = 1 Or m_intBankID = 11 Or m_intBankID = 170 Then
                                ' Display as: 'Checking Account: 1234567890'
                                m_strOtherLabel = m_rstBanks.Fields("BankOtherLabel").Value & " " & .Fields("BankOtherComboValue").Value & ""
                                m_strComboValue = .Fields("BankOtherComboValue").Value & ""
                                ' The value written for the parameter is looked up as SetOther looks it up.
                                If m_strComboValue <> "" Then
                                    m_rstBanksOther.Filter = m_rstBanks.Fields("BankOtherFilter").Value & " ='" & Replace(m_strComboValue, "'", "''") & "'"
                                    m_strOtherValue = CStr(m_rstBanksOther.Fields("BankOtherValue").Value)
                                End If
                            End If


                            'Select Case Case of banks that have a Defined Text Value (BankOtherValue)
                            If m_intBankID = 10 Or m_intBankID = 13 Or m_intBankID = 18 Or m_intBankID = 28 Or m_intBankID = 39 Or m_intBankID = 53 Or m_intBankID = 70 Or m_intBankID = 183 Or m_intBankID = 185 Or m_intBankID = 186 Or _
                               m_intBankID = 193 Or m_intBankID = 203 Or m_intBankID = 208 Or m_intBankID = 210 Or m_intBankID = 212 Or m_intBankID = 214 Then
                                m_strOtherLabel = m_rstBanks.Fields("BankOtherLabel").Value & " " & .Fields("BankOtherTextValue").Value & ""
                                ' The purpose is to set the value of m_strOtherValue
                                m_strOtherValue = .Fields("BankOtherTextValue").Value
                                m_strTextValue = .Fields("BankOtherTextValue").Value
                            End If
                        End If
                    End If

                    bReturn = True

                Else
                    My.Computer.FileSystem.DeleteFile(My.Application.Info.DirectoryPath & "\Defaults")
                    CreateDefaults()
                End If
            End If
            Call .Close()

        End With
        rst = Nothing

LeaveLoadDefaults:
        Return bReturn

LoadDefaultsErr:
        PPErrMsg(Err.Number, "LoadDefaults")
        Resume LeaveLoadDefaults
        Resume
        Return bReturn
    End Function

    Public Sub CreateDefaults()
        ' Description: Create the positive pay defaults file
        '   Input: None
        '   Output: None
        '   Returns: None

        On Error GoTo CreateDefaultsErr

        Dim rst As ADODB.Recordset 'Note: ADO deletes the recordset when its parent connection is deleted

        rst = New ADODB.Recordset
        ' Create ADO Recordset object
        With rst
            .CursorType = ADODB.CursorTypeEnum.adOpenDynamic
            With .Fields
                ' Folders can hold up to 500 characters and file names up to 100.
                .Append("SourceFolder", ADODB.DataTypeEnum.adVarChar, 500, ADODB.FieldAttributeEnum.adFldUpdatable)
                .Append("SourceFile", ADODB.DataTypeEnum.adVarChar, 100, ADODB.FieldAttributeEnum.adFldUpdatable)
                .Append("DestinationFolder", ADODB.DataTypeEnum.adVarChar, 500, ADODB.FieldAttributeEnum.adFldUpdatable)
                .Append("DestinationFile", ADODB.DataTypeEnum.adVarChar, 100, ADODB.FieldAttributeEnum.adFldUpdatable)

                ' Defaults - Add Bank ID field
                .Append("Bank", ADODB.DataTypeEnum.adInteger, 0, ADODB.FieldAttributeEnum.adFldUpdatable)
                .Append("BankOther", ADODB.DataTypeEnum.adBoolean, 0, ADODB.FieldAttributeEnum.adFldUpdatable)
                ' 2012.08.15
                .Append("BankOtherComboValue", ADODB.DataTypeEnum.adVarChar, 100, ADODB.FieldAttributeEnum.adFldUpdatable)
                ' 2012.08.16
                .Append("BankOtherTextValue", ADODB.DataTypeEnum.adVarChar, 100, ADODB.FieldAttributeEnum.adFldUpdatable)
                'End Defaults
            End With
            ' Opening with no source gives an empty in-memory recordset. Saving it writes a file
            ' with these fields and no rows.
            Call .Open()
            Call .Save(My.Application.Info.DirectoryPath & "\Defaults", ADODB.PersistFormatEnum.adPersistADTG)
            Call .Close()
        End With
        rst = Nothing

LeaveCreateDefaults:
        Exit Sub

CreateDefaultsErr:
        PPErrMsg(Err.Number, "CreateDefaults")
        Resume LeaveCreateDefaults
        Resume

    End Sub

    'GLOBAL
    Public Function AddDefaults() As Boolean
        ' Description: Open and read rows safed in file
        '   Input: None
        '   Output: None
        '   Returns: Boolean - True Success, Flase Failure

        On Error GoTo AddDefaultsErr


        Dim bReturn As Boolean = False
        Dim rst As ADODB.Recordset

        ' Defaults - Start by trying to locate and open existing defaults file

        rst = New ADODB.Recordset
        With rst
            .Open(My.Application.Info.DirectoryPath & "\Defaults")
            ' All existing rows are deleted, so the file always holds exactly one row of defaults.
            If .RecordCount > 0 Then

                .MoveFirst()
                Do Until .EOF
                    .Delete()
                    .MoveNext()
                Loop

            End If

            .AddNew()

            .Fields("SourceFolder").Value = m_strSourceFolder
            .Fields("SourceFile").Value = m_strSourceFile
            .Fields("DestinationFolder").Value = m_strDestinationFolder
            .Fields("DestinationFile").Value = m_strDestinationFile
            .Fields("Bank").Value = m_intBankID
            .Fields("BankOther").Value = m_bOther

            ' 2012.08.15
            .Fields("BankOtherComboValue").Value = m_strComboValue

            ' 2012.08.16
            .Fields("BankOtherTextValue").Value = m_strTextValue

            .Update()
            .Save(My.Application.Info.DirectoryPath & "\Defaults", ADODB.PersistFormatEnum.adPersistADTG)
            .Close()
            ' The file is read back so that the globals and bank filters match what was saved. The
            ' result is LoadDefaults' result.
            bReturn = LoadDefaults()

        End With
        rst = Nothing

LeaveAddDefaults:
        Return bReturn

AddDefaultsErr:
        PPErrMsg(Err.Number, "AddDefaults")
        Resume LeaveAddDefaults
        Resume
        Return bReturn

    End Function

    'GLOBAL


    Public Function LoadBanks() As Boolean
        ' Description: Open and read rows in file
        '   Input: None
        '   Output: None
        '   Returns: Boolean - True Success, Flase Failure

        On Error GoTo LoadBanksErr

        Dim bReturn As Boolean = False

        '   Safety message added to assure that the recordset is open

        m_rstBanks = New ADODB.Recordset
        m_rstBanks.Open(My.Application.Info.DirectoryPath & "\ppb")

        bReturn = True

LeaveLoadBanks:
        Return bReturn

LoadBanksErr:
        PPErrMsg(Err.Number, "LoadBanks")
        MsgBox("There is a problem with the Banks file." & ChrW(13) & ChrW(10) & "Positive Pay cannot continue." & ChrW(13) & ChrW(10) & "Please reinstall Positive Pay." & ChrW(13) & ChrW(10) & "If you continue to have problems, contact PRITANEX Accounting Services", MsgBoxStyle.Critical, "LoadBanks")
        End
        Resume LeaveLoadBanks
        Resume
        Return bReturn

    End Function

    Public Function LoadBanksOther() As Boolean
        ' Description: Open and read rows in file
        '   Input: None
        '   Output: None
        '   Returns: Boolean - True Success, Flase Failure
        On Error GoTo LoadBanksOtherErr

        Dim bReturn As Boolean = False

        '   Safety message added to assure that the recordset is open
        m_rstBanksOther = New ADODB.Recordset
        m_rstBanksOther.Open(My.Application.Info.DirectoryPath & "\ppbo")

        bReturn = True

LeaveLoadBanksOther:
        Return bReturn

LoadBanksOtherErr:
        PPErrMsg(Err.Number, "LoadBanksOther")
        MsgBox("There is a problem with the Banks Other file." & ChrW(13) & ChrW(10) & "Positive Pay cannot continue." & ChrW(13) & ChrW(10) & "Please reinstall Positive Pay." & ChrW(13) & ChrW(10) & "If you continue to have problems, contact PRITANEX Accounting Services", MsgBoxStyle.Critical, "LoadBanksOther")
        End
        Resume LeaveLoadBanksOther
        Resume
        Return bReturn

    End Function
    'BANK_IMPORT

    Public Function ValidateDefaultsFileContents() As Boolean
        ' Description: Open and read rows in the Defaults file
        '   Input: None
        '   Output: None
        '   Returns: Boolean - True Success, Flase Failure
        On Error GoTo ValidateDefaultsFileContentsErr

        Dim bReturn As Boolean = True


        ' All eight fields must exist. The first one missing returns False.
        If Not FieldExists("SourceFolder") Then
            bReturn = False
            GoTo LeaveValidateDefaultsFileContents
        End If

        If Not FieldExists("SourceFile") Then
            bReturn = False
            GoTo LeaveValidateDefaultsFileContents
        End If

        If Not FieldExists("DestinationFolder") Then
            bReturn = False
            GoTo LeaveValidateDefaultsFileContents
        End If

        If Not FieldExists("DestinationFile") Then
            bReturn = False
            GoTo LeaveValidateDefaultsFileContents
        End If

        If Not FieldExists("Bank") Then
            bReturn = False
            GoTo LeaveValidateDefaultsFileContents
        End If

        If Not FieldExists("BankOther") Then
            bReturn = False
            GoTo LeaveValidateDefaultsFileContents
        End If

        If Not FieldExists("BankOtherComboValue") Then
            bReturn = False
            GoTo LeaveValidateDefaultsFileContents
        End If

        If Not FieldExists("BankOtherTextValue") Then
            bReturn = False
            GoTo LeaveValidateDefaultsFileContents
        End If

LeaveValidateDefaultsFileContents:
        Return bReturn

ValidateDefaultsFileContentsErr:
        PPErrMsg(Err.Number, "ValidateDefaultsFileContents")
        Resume LeaveValidateDefaultsFileContents
        Resume
        Return bReturn

    End Function

    Public Function FieldExists(ByVal strField As String) As Boolean
        ' Description: Open and read rows in file
        '   Input: None
        '   Output: None
        '   Returns: Boolean - True Success, Flase Failure
        Dim rst As ADODB.Recordset
        ' The defaults file is reopened for every field checked.
        rst = New ADODB.Recordset
        rst.Open(My.Application.Info.DirectoryPath & "\Defaults", "Provider=MSPersist", ADODB.CursorTypeEnum.adOpenUnspecified, ADODB.LockTypeEnum.adLockUnspecified, 256)
        rst.MoveFirst()

        FieldExists = False

        On Error GoTo FieldExistsErr

        Dim f As ADODB.Field

        ' Iterate through the Fields collection.
        For Each f In rst.Fields
            If f.Name = strField Then
                FieldExists = True
                Exit For
            End If
        Next

LeaveFieldExists:
        rst.Close()
        Exit Function

FieldExistsErr:
        PPErrMsg(Err.Number, "FieldExists")
        Resume LeaveFieldExists
        Resume

    End Function

    'BANK_IMPORT
    Public Function LoadBanksHeader() As Boolean
        ' Description: Open and read rows in file
        '   Input: None
        '   Output: None
        '   Returns: Boolean - True Success, Flase Failure

        On Error GoTo LoadBanksHeaderErr

        Dim bReturn As Boolean = False

        '   Safety message added to assure that the recordset is open

        m_rstBanksHeader = New ADODB.Recordset
        m_rstBanksHeader.Open(My.Application.Info.DirectoryPath & "\ppbh")

        bReturn = True

LeaveLoadBanksHeader:
        Return bReturn

LoadBanksHeaderErr:
        PPErrMsg(Err.Number, "LoadBanksHeader")
        MsgBox("There is a problem with the Banks Header file." & ChrW(13) & ChrW(10) & "Positive Pay cannot continue." & ChrW(13) & ChrW(10) & "Please reinstall Positive Pay." & ChrW(13) & ChrW(10) & "If you continue to have problems, contact PRITANEX Accounting Services", MsgBoxStyle.Critical, "LoadBanksHeader")
        End
        Resume LeaveLoadBanksHeader
        Resume
        Return bReturn

    End Function

    'BANK_IMPORT
    Public Function LoadBanksDetail() As Boolean
        ' Description: Open and read rows in file
        '   Input: None
        '   Output: None
        '   Returns: Boolean - True Success, Flase Failure

        On Error GoTo LoadBanksDetailErr

        Dim bReturn As Boolean = False

        '   Safety message added to assure that the recordset is open

        m_rstBanksDetail = New ADODB.Recordset
        m_rstBanksDetail.Open(My.Application.Info.DirectoryPath & "\ppbd")

        bReturn = True

LeaveLoadBanksDetail:
        Return bReturn

LoadBanksDetailErr:
        PPErrMsg(Err.Number, "LoadBanksDetail")
        MsgBox("There is a problem with the Banks Detail file." & ChrW(13) & ChrW(10) & "Positive Pay cannot continue." & ChrW(13) & ChrW(10) & "Please reinstall Positive Pay." & ChrW(13) & ChrW(10) & "If you continue to have problems, contact PRITANEX Accounting Services", MsgBoxStyle.Critical, "LoadBanksDetail")
        End
        Resume LeaveLoadBanksDetail
        Resume
        Return bReturn

    End Function

    'BANK_IMPORT
    Private Function AddField(ByVal ColumnType As String, ByVal ColumnSize As Short, ByVal ColumnMask As String, _
        ByVal ColumnNoDecimals As Boolean, ByVal ColumnNoCommas As Boolean, Optional ByVal FieldData As String = "", _
        Optional ByVal AddQuotes As Boolean = False) As String
        ' Description: Create a record in the output file based on the current layout
        '   Input: ColumnType - Alphanumeric, Date or Text
        '          ColumnSize - Number of characters for the output
        '          ColumnMask - Literal string to be inserted
        '          FieldData - Field content required for field
        '          ColumnNoDecimals - Do not include decimals (format 999.99 => 99999)
        '          ColumnNoCommas - Do not include commas (format 9,999.99 => 99999.99)
        '   Output: Output string value when this function is called
        '   Returns: Field String

        On Error GoTo AddFieldErr
        Dim dteCheckDate As Date
        Dim bVoid As Boolean

        ' An unknown column type passes FieldData through unchanged, with no sizing.
        Select Case ColumnType

            Case "const"
                FieldData = ColumnMask

            ' The mask supplies the fill. With mask "0000000000", size 10, data "123.45" and no
            ' decimals, the result is "0000012345". A mask shorter than the field leaves the
            ' result short.
            Case "rjzf" ' Right Justify w/zero fill
                If ColumnNoDecimals = True Then
                    FieldData = Replace(FieldData, ".", "")
                End If

                If ColumnNoCommas = True Then
                    FieldData = Replace(FieldData, ",", "")
                End If

                FieldData = Microsoft.VisualBasic.Right(ColumnMask & FieldData, ColumnSize)

            Case "rjsf" ' Right Justify space fill
                If ColumnNoDecimals = True Then
                    FieldData = Replace(FieldData, ".", "")
                End If

                If ColumnNoCommas = True Then
                    FieldData = Replace(FieldData, ",", "")
                End If

                FieldData = Microsoft.VisualBasic.Right(ColumnMask & FieldData, ColumnSize)

                ' With mask "~~~~~", size 5 and data "42", the result is "   42". Every tilde is
                ' replaced, including any in the data, but only when the mask ends in a tilde.
                If Microsoft.VisualBasic.Right(ColumnMask, 1) = "~" Then 'Change tilda to a space
                    FieldData = Replace(FieldData, "~", " ")
                End If

            Case "ljsf" ' Left Justify space fill ( to be tested )
                If ColumnNoDecimals = True Then
                    FieldData = Replace(FieldData, ".", "")
                End If

                If ColumnNoCommas = True Then
                    FieldData = Replace(FieldData, ",", "")
                End If

                ' Data longer than the field is cut on the right.
                FieldData = Microsoft.VisualBasic.Left(FieldData & ColumnMask, ColumnSize)

                If Microsoft.VisualBasic.Right(ColumnMask, 1) = "~" Then 'Change tilda to a space
                    FieldData = Replace(FieldData, "~", " ")
                End If

            Case "rjslz" ' Right Justify Strip Leading Zeroes
                If ColumnNoDecimals = True Then
                    FieldData = Replace(FieldData, ".", "")
                End If

                If ColumnNoCommas = True Then
                    FieldData = Replace(FieldData, ",", "")
                End If

                ' The mask is not used. The rightmost ColumnSize characters are kept and then
                ' leading zeros are dropped, so "000123" becomes "123" and the width varies.
                FieldData = Microsoft.VisualBasic.Right(FieldData, ColumnSize).TrimStart(CType("0", Char()))

            Case "nocm" ' Currency NOT-SPACE fill - No commas
                ' Commas are removed after the text is cut to size, so the result is shorter by
                ' one character per comma. With mask "~~~~~~~~~~", size 10 and data "1,234.50",
                ' the result is "1234.50" plus two spaces, 9 characters.
                If ColumnNoCommas Then
                    FieldData = Replace(Microsoft.VisualBasic.Left(FieldData & ColumnMask, ColumnSize), ",", "")
                Else
                    FieldData = Microsoft.VisualBasic.Left(FieldData & ColumnMask, ColumnSize)
                End If

                If Microsoft.VisualBasic.Left(ColumnMask, 1) = "~" Then
                    'Change tilda to a space
                    FieldData = Replace(FieldData, "~", " ")
                End If

            Case "date"
                ' The text is converted back to a Date under the current culture before the mask
                ' formats it.
                dteCheckDate = FieldData

                FieldData = VB6.Format(dteCheckDate, ColumnMask)

            Case "char"
                FieldData = Microsoft.VisualBasic.Left(FieldData & ColumnMask, ColumnSize)

                ' Commas are removed only for comma-separated formats, and the removal comes after
                ' cutting to size.
                If ColumnNoCommas = True And (m_rstBanks.Fields("BankCSV").Value = True Or m_rstBanks.Fields("BankCommaQuote").Value = True) Then
                    FieldData = Replace(FieldData, ",", "")
                End If

                ' Every period in the text is removed, not only a decimal point.
                If ColumnNoDecimals = True Then 'check to see if we strip out decimals in amounts or not
                    FieldData = Replace(FieldData, ".", "")
                End If

                ' Format for quotes or not 
                If AddQuotes Then
                    If Microsoft.VisualBasic.Left(ColumnMask, 1) = "~" Then
                        'Remove tilda
                        FieldData = Replace(FieldData, "~", "")
                    End If
                Else
                    If Microsoft.VisualBasic.Left(ColumnMask, 1) = "~" Then
                        'Change tilda to a space
                        ' otherewise client is responsible to supply quotes
                        FieldData = Replace(FieldData, "~", " ")
                    End If
                End If

            Case "charCAPS"
                ' Copy of "Char" converted to UCase
                FieldData = UCase(Microsoft.VisualBasic.Left(FieldData & ColumnMask, ColumnSize))

                ' Unlike "char", this type never strips decimals.
                If ColumnNoCommas = True And (m_rstBanks.Fields("BankCSV").Value = True Or m_rstBanks.Fields("BankCommaQuote").Value = True) Then
                    FieldData = Replace(FieldData, ",", "")
                End If

                ' Format for quotes or not 
                If AddQuotes = True Then
                    If Microsoft.VisualBasic.Left(ColumnMask, 1) = "~" Then
                        'Remove tilda
                        FieldData = Replace(FieldData, "~", "")
                    End If
                Else
                    If Microsoft.VisualBasic.Left(ColumnMask, 1) = "~" Then
                        'Change tilda to a space
                        ' otherewise client is responsible to supply quotes
                        FieldData = Replace(FieldData, "~", " ")
                    End If
                End If

            Case "void" ' True => "V"
                ' FieldData must convert to Boolean; WriteDetail passes "True" or "False". A void
                ' check gets the whole mask, and any other check gets nothing.
                bVoid = FieldData
                If bVoid Then
                    FieldData = ColumnMask
                Else
                    FieldData = ""
                End If

            Case "TransVoid" ' True =>  1, False => 2
                ' A void check takes the last mask character and any other check the first, so
                ' mask "NV" gives "V" for a void.
                bVoid = FieldData
                If bVoid Then
                    FieldData = Microsoft.VisualBasic.Right(ColumnMask, 1)
                Else
                    FieldData = Microsoft.VisualBasic.Left(ColumnMask, 1)
                End If

            Case "TransVoidR" ' True =>  1, False => 2
                ' This is the reverse of TransVoid: a void check takes the first character. A mask
                ' ending in "^" leaves a valid check with an empty field.
                bVoid = FieldData
                If bVoid Then
                    FieldData = Microsoft.VisualBasic.Left(ColumnMask, 1)
                Else
                    FieldData = Microsoft.VisualBasic.Right(ColumnMask, 1)
                End If
                If Microsoft.VisualBasic.Right(ColumnMask, 1) = "~" Then
                    'Change tilda to a space
                    FieldData = Replace(FieldData, "~", " ")
                End If

                If Microsoft.VisualBasic.Right(ColumnMask, 1) = "^" Then
                    'Change cross to a blank (remove it)
                    FieldData = Replace(FieldData, "^", "")
                End If

            Case "TransVoid1" ' True =>  1, False => 2
                bVoid = FieldData
                If bVoid Then
                    FieldData = Microsoft.VisualBasic.Right(ColumnMask, 1)
                Else
                    FieldData = Microsoft.VisualBasic.Left(ColumnMask, 1)
                End If
                If Microsoft.VisualBasic.Left(ColumnMask, 1) = "~" Then
                    'Change tilda to a space
                    FieldData = Replace(FieldData, "~", " ")
                End If

            Case "TransVoid2" ' True =>  1, False => 2
                ' Two characters are taken from each end, so the mask needs four characters for
                ' distinct values.
                bVoid = FieldData
                If bVoid Then
                    FieldData = Microsoft.VisualBasic.Right(ColumnMask, 2)
                Else
                    FieldData = Microsoft.VisualBasic.Left(ColumnMask, 2)
                End If

            Case "TransVoid2R" ' True =>  2, False => 1
                bVoid = FieldData
                If bVoid Then
                    FieldData = Microsoft.VisualBasic.Left(ColumnMask, 2)
                Else
                    FieldData = Microsoft.VisualBasic.Right(ColumnMask, 2)
                End If
                If Microsoft.VisualBasic.Right(ColumnMask, 1) = "~" Then
                    'Change tilda to a space
                    FieldData = Replace(FieldData, "~", " ")
                End If

                If Microsoft.VisualBasic.Right(ColumnMask, 1) = "^" Then
                    'Change cross to a blank (remove it)
                    FieldData = Replace(FieldData, "^", "")
                End If

            Case "TransVoidType" ' True = VoidCheck, False = Check
                ' Three characters are taken from each end, so the mask needs six characters for
                ' distinct values.
                bVoid = FieldData
                If bVoid Then
                    FieldData = Microsoft.VisualBasic.Right(ColumnMask, 3)
                Else
                    FieldData = Microsoft.VisualBasic.Left(ColumnMask, 3)
                End If

            Case "TransVoidTypeR" ' True = VoidCheck, False = Check
                bVoid = FieldData
                If bVoid Then
                    FieldData = Microsoft.VisualBasic.Left(ColumnMask, 3)
                Else
                    FieldData = Microsoft.VisualBasic.Right(ColumnMask, 3)
                End If

                If Microsoft.VisualBasic.Right(ColumnMask, 1) = "~" Then
                    'Change tilda to a space
                    FieldData = Replace(FieldData, "~", " ")
                End If

                If Microsoft.VisualBasic.Right(ColumnMask, 1) = "^" Then
                    'Change cross to a blank (remove it)
                    FieldData = Replace(FieldData, "^", "")
                End If


        End Select

        AddField = FieldData

LeaveAddField:
        Exit Function

' After an error the message is shown and the function returns no text, so the line is built
' without this column and the run goes on.
AddFieldErr:
        PPErrMsg(Err.Number, "AddField")
        Resume LeaveAddField
        Resume

    End Function

    Public Sub PPErrMsg(ByVal ErrNumber As Object, ByVal Title As String)
        ' Description: Display an error message and related text (if it exists)
        '   Input: ErrNumber - The error number
        '          Title - Title of the function throwing the error
        '   Output: Message box saying the error occured
        '   Returns: None

        Beep()
        ' ErrorToString gives the Visual Basic message text for the number.
        MsgBox("Error: " & ErrNumber & " " & ErrorToString(ErrNumber), MsgBoxStyle.Exclamation, Title)
    End Sub

End Module
