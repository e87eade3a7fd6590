' Drives a Windows Forms screen for turning a bank check file into a positive-pay file, and for
' viewing the source or destination file. The form works in two modes. The setup mode edits the
' source and destination folders, the bank and an optional extra bank parameter. The convert mode
' picks the files and runs ReadCheckFile. The constructor's SetDefaults loads the bank recordsets
' and saved defaults, then chooses the mode through ConfigurePositivePay. Event handlers copy
' control values into shared fields such as m_strSourceFolder, m_intBankID and m_bOther, then
' rerun the Validate functions to enable or disable buttons. Errors inside each handler are passed
' to PPErrMsg along with a procedure label.
Imports ADODB
Imports System.Reflection.Assembly
Imports System.IO
Imports System.Windows.Forms

Friend Class frmMain

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Help file name that Help.ShowHelp receives from the help button, F1, the HelpRequested event
    ''' and the help menu item alike.
    ''' </summary>
    Dim helpfile As String = "PositivePay.chm"
    ''' <summary>
    ''' Arguments for ConfigurePositivePay: True shows the setup editors and OK/Cancel, while False
    ''' hides them and shows Convert/Quit instead.
    ''' </summary>
    Const SHOWCONFIGURE As Boolean = True
    Const HIDECONFIGURE As Boolean = False
    ''' <summary>
    ''' Used by rtbShow: the viewer is placed 15 units inside the frame's top-left corner and is
    ''' made 23 units smaller in both height and width. For example, a 400 by 300 frame gives a 377
    ''' by 277 viewer.
    ''' </summary>
    Const FRAMEPOSITIVEOFFSET As Short = 15
    Const FRAMENEGATIVEOFFSET As Short = 23
    Const HH_HELP_CONTEXT As Int32 = 15

    ''' <summary>
    ''' A single folder dialog is shared by the source and destination folder buttons, and each
    ''' button presets SelectedPath to its own current folder before showing it.
    ''' </summary>
    Private m_shlFolder As New FolderBrowserDialog
    ''' <summary>
    ''' True while the setup editors are shown: mnuSetup sets it, and configure OK and Cancel clear
    ''' it. While it is True, the file text-box handlers skip their Convert and View button updates.
    ''' </summary>
    Dim m_bSetup As Boolean
    ''' <summary>
    ''' Full path that rtbShow loads. The click, focus and key handlers of whichever file box was
    ''' used last rebuild it as folder &amp; "\" &amp; file.
    ''' </summary>
    Dim m_strViewFile As String
    ''' <summary>
    ''' Toggled by the Insert key in frmMain_KeyDown and mirrored on status panel 5.
    ''' </summary>
    Dim m_bInsertKey As Boolean
    ''' <summary>
    ''' Reset at the start of each conversion and set by the Cancel button. It is read after
    ''' ReadCheckFile returns to choose the final status text.
    ''' </summary>
    Dim m_bCancelConvert As Boolean

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        SetDefaults()
    End Sub

    ''' <summary>
    ''' SetBank refilters the recordsets for the chosen bank and rebuilds the extra-parameter
    ''' controls. After that, OK is enabled only if both folders exist and a bank name is stored.
    ''' </summary>
    Private Sub cboBank_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboBank.SelectedIndexChanged


        On Error GoTo ErrHandler
        SetBank()
        cmdConfigureOK.Enabled = ValidateFolderDefaults()
        Exit Sub
ErrHandler:

        PPErrMsg(Err.Number, "cboBank_SelectedIndexChanged")

    End Sub

    ''' <summary>
    ''' Text that is not numeric shows a message and leaves m_strTextValue unchanged, so SetOther
    ''' does not run. IsNumeric("") is False, which means clearing the box also shows the message.
    ''' The OK button is re-evaluated in both cases.
    ''' </summary>
    Private Sub txtOther_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtOther.TextChanged

        On Error GoTo ErrHandler

        If Not IsNumeric(txtOther.Text) Then
            MsgBox("Sorry, only numbers are allowed.")
        Else
            m_strTextValue = txtOther.Text
            SetOther()
        End If
        cmdConfigureOK.Enabled = ValidateFolderDefaults()
        Exit Sub
ErrHandler:

        PPErrMsg(Err.Number, "txtOther_TextChanged")

    End Sub

    ''' <summary>
    ''' Each typed character is swapped for Chr(27), the escape character, before the combo box
    ''' processes it, so the pressed key is not typed into the bank box and the bank has to be
    ''' picked from the list.
    ''' </summary>
    Private Sub cboBank_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboBank.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

        KeyAscii = 27
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The chosen value is stored in m_strComboValue first, because SetOther builds its recordset
    ''' filter and label from that field.
    ''' </summary>
    Private Sub cboOther_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboOther.SelectedIndexChanged


        On Error GoTo ErrHandler

        m_strComboValue = cboOther.Text
        SetOther()
        cmdConfigureOK.Enabled = ValidateConvertDefaults()
        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "cboOther_Click")

    End Sub

    Private Sub cboOther_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboOther.KeyPress
        Dim KeyAscii As Short = CShort(Asc(eventArgs.KeyChar))

        KeyAscii = 27
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' LoadDefaults reloads the saved settings into the shared fields, which throws away edits made
    ''' in setup. The labels and file boxes are then refreshed from the reloaded values.
    ''' </summary>
    Private Sub cmdConfigureCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConfigureCancel.Click


        On Error GoTo ErrHandler

        LoadDefaults()
        ConfigurePositivePay(HIDECONFIGURE)
        m_bSetup = False
        lblBank.Text = My.Resources.Bank & m_strBank
        lblOther.Text = m_strOtherLabel
        lblOther.Visible = m_bOther
        txtSourceFile.Text = m_strSourceFile
        txtDestinationFile.Text = m_strDestinationFile
        txtSourceFile.Select()
        Me.Cursor = Cursors.Default
        Exit Sub

ErrHandler:


        PPErrMsg(Err.Number, "cmdConfigureCancel_Click")

    End Sub

    ''' <summary>
    ''' Setup mode is left only when AddDefaults returns True. Otherwise the editors stay open so
    ''' the values can be corrected. View stays disabled until a file box is clicked or focused
    ''' again.
    ''' </summary>
    Private Sub cmdConfigureOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConfigureOK.Click


        On Error GoTo ErrHandler

        If AddDefaults() Then
            ConfigurePositivePay(HIDECONFIGURE)
            m_bSetup = False
            cmdConvert.Enabled = ValidateConvertDefaults()
            cmdView.Enabled = False

        End If

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "cmdConfigureOK_Click")

    End Sub

    ''' <summary>
    ''' The Cancel button takes the Convert button's place during the run. The wait cursor is stored
    ''' in m_lCurrentCursor so that the Activated, Enter and MouseLeave handlers put it back. The
    ''' setup menu is disabled so the settings cannot change while ReadCheckFile runs.
    ''' </summary>
    Private Sub cmdConvert_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdConvert.Click

        On Error GoTo ErrHandler

        m_bCancelConvert = False

        cmdConvertCancel.Visible = True
        cmdConvert.Visible = False

        m_lSaveCursor = Me.Cursor
        m_lCurrentCursor = Cursors.WaitCursor
        Me.Cursor = m_lCurrentCursor
        cmdView.Enabled = False
        cmdConvert.Enabled = False
        mnuSetup.Enabled = False
        sbPositivePay.Items.Item(0).Text = My.Resources.Convert1
        ' Opens the File to be converted
        ReadCheckFile()

        ' After ReadCheckFile returns, the saved cursor is restored and m_lCurrentCursor is set to
        ' it, so later cursor handlers stop showing the wait cursor. Panel 2's value is also reset
        ' to 0.
        Me.Cursor = m_lSaveCursor
        m_lCurrentCursor = Me.Cursor
        cmdView.Enabled = True
        cmdConvert.Enabled = ValidateConvertDefaults()
        mnuSetup.Enabled = True
        _sbPositivePay_Panel2.Value = 0
        cmdConvert.Visible = True
        cmdConvertCancel.Visible = False

        ' After ReadCheckFile returns, m_bCancelConvert, or m_bProcess cleared by an error, decides
        ' whether the status reads as cancelled or as done.
        If m_bCancelConvert = True Or Not m_bProcess Then
            sbPositivePay.Items.Item(0).Text = My.Resources.Convert3
        Else
            sbPositivePay.Items.Item(0).Text = My.Resources.Convert2
        End If

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "cmdConvert_Click")

    End Sub

    ''' <summary>
    ''' The open dialog is used with CheckFileExists off so that a new file name can be typed.
    ''' Overwriting is then confirmed by this method's own Dir check instead of by the dialog.
    ''' </summary>
    Private Sub cmdDestinationFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDestinationFile.Click

        On Error GoTo ErrHandler
        cdlOpenOpen.FileName = m_strDestinationFile
        cdlOpenSave.FileName = m_strDestinationFile
        cdlOpenOpen.RestoreDirectory = False
        cdlOpenSave.RestoreDirectory = False

        cdlOpenSave.OverwritePrompt = True
        cdlOpenOpen.CheckFileExists = False
        cdlOpenOpen.InitialDirectory = m_strDestinationFolder
        cdlOpenSave.InitialDirectory = m_strDestinationFolder
        cdlOpenOpen.ShowDialog()

        ' Dir returns "" when nothing matches, so a non-empty result means the file already
        ' exists. Choosing Cancel in the prompt clears FileName, which keeps the stored
        ' destination name.
        If Dir(cdlOpenOpen.FileName) <> "" Then

            If MsgBox("File " & cdlOpenOpen.FileName & " exists and will be overwritten" & vbCr & vbCr & _
                "Click OK to continue or Cancel", MsgBoxStyle.OkCancel, "File Exisits") = MsgBoxResult.Ok Then
                cdlOpenSave.FileName = cdlOpenOpen.FileName
            Else
                cdlOpenOpen.FileName = ""
                txtDestinationFile.Text = m_strDestinationFile
            End If

        Else
            cdlOpenSave.FileName = cdlOpenOpen.FileName

        End If

        If cdlOpenOpen.FileName <> "" Then

            ' The folder prefix is removed, so only the name relative to the destination folder is
            ' stored. For example, C:\Out\pp.txt with folder C:\Out gives pp.txt. A file outside
            ' that folder keeps its full path because Replace finds no match.
            m_strDestinationFile = Replace(cdlOpenOpen.FileName, m_strDestinationFolder & Path.DirectorySeparatorChar, "")
            txtDestinationFile.Text = m_strDestinationFile

        End If

        cmdConvert.Enabled = ValidateConvertDefaults()

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "cmdDestinationFile_Click")

    End Sub

    ''' <summary>
    ''' The text box and label are rewritten from m_strDestinationFolder on both OK and Cancel. On
    ''' Cancel they therefore show the folder that was already stored.
    ''' </summary>
    Private Sub cmdDestinationFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDestinationFolder.Click


        On Error GoTo ErrHandler


        m_shlFolder.SelectedPath = m_strDestinationFolder

        If m_shlFolder.ShowDialog = DialogResult.OK Then

            m_strDestinationFolder = m_shlFolder.SelectedPath
            txtDestinationFolder.Text = m_strDestinationFolder
            lblDestinationFolder.Text = My.Resources.FolderString2 & m_strDestinationFolder

        Else
            txtDestinationFolder.Text = m_strDestinationFolder
            lblDestinationFolder.Text = My.Resources.FolderString2 & m_strDestinationFolder

        End If

        cmdConfigureOK.Enabled = ValidateFolderDefaults()

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "cmdDestinationFolder_Click")

    End Sub

    ''' <summary>
    ''' DoneWithPositivePay saves the defaults and then closes the form.
    ''' </summary>
    Private Sub cmdQuit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdQuit.Click

        DoneWithPositivePay()

    End Sub

    ''' <summary>
    ''' CheckFileExists limits the choice to existing files. The source folder prefix is removed the
    ''' same way as for the destination, for example C:\In\chk.dat with folder C:\In gives chk.dat.
    ''' </summary>
    Private Sub cmdSourceFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSourceFile.Click

        On Error GoTo ErrHandler

        cdlOpenOpen.FileName = m_strSourceFile
        cdlOpenSave.FileName = m_strSourceFile
        cdlOpenOpen.CheckFileExists = True
        cdlOpenOpen.CheckPathExists = True
        cdlOpenSave.CheckPathExists = True
        cdlOpenOpen.ReadOnlyChecked = True
        cdlOpenOpen.RestoreDirectory = False
        cdlOpenSave.RestoreDirectory = False
        cdlOpenOpen.InitialDirectory = m_strSourceFolder
        cdlOpenSave.InitialDirectory = m_strSourceFolder
        cdlOpenOpen.ShowDialog()
        cdlOpenSave.FileName = cdlOpenOpen.FileName
        If cdlOpenOpen.FileName <> "" Then

            m_strSourceFile = Replace(cdlOpenOpen.FileName, m_strSourceFolder & Path.DirectorySeparatorChar, "")
            txtSourceFile.Text = m_strSourceFile

        End If

        cmdConvert.Enabled = ValidateConvertDefaults()
        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "cmdSourceFile_Click")

    End Sub

    ''' <summary>
    ''' Mirrors cmdDestinationFolder_Click for the source folder. Both branches refresh the text box
    ''' and label from the stored folder.
    ''' </summary>
    Private Sub cmdSourceFolder_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSourceFolder.Click


        On Error GoTo ErrHandler

        m_shlFolder.SelectedPath = m_strSourceFolder
        If m_shlFolder.ShowDialog() = DialogResult.OK Then
            m_strSourceFolder = m_shlFolder.SelectedPath
            txtSourceFolder.Text = m_strSourceFolder
            lblSourceFolder.Text = My.Resources.FolderString3 & m_strSourceFolder
        Else
            txtSourceFolder.Text = m_strSourceFolder
            lblSourceFolder.Text = My.Resources.FolderString3 & m_strSourceFolder
        End If

        cmdConfigureOK.Enabled = ValidateFolderDefaults()
        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "cmdSourceFolder_Click")

    End Sub

    ''' <summary>
    ''' rtbShow toggles the viewer for m_strViewFile, which is whichever file box was last clicked,
    ''' focused or typed in.
    ''' </summary>
    Private Sub cmdView_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdView.Click
        rtbShow()

    End Sub

    ''' <summary>
    ''' Shows in the status bar which file View will open, or a generic hint when no path has been
    ''' built yet.
    ''' </summary>
    Private Sub cmdView_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles cmdView.MouseMove


        On Error GoTo ErrHandler

        If m_strViewFile <> "" Then
            sbPositivePay.Items.Item(0).Text = My.Resources.ViewString2 & m_strViewFile
        Else
            sbPositivePay.Items.Item(0).Text = My.Resources.ViewString1
        End If

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "cmdView_MouseMove")


    End Sub

    ''' <summary>
    ''' The order matters here. LoadBanks must succeed before anything else runs. The other, detail
    ''' and header recordsets are loaded before LoadBanksCombo, because LoadBanksCombo may call
    ''' SetBank, and SetBank filters those recordsets. LoadDefaults then fills the saved folders,
    ''' files and bank.
    ''' </summary>
    Private Sub SetDefaults()


        ' Sets the date and time panels once. Timer1_Tick keeps the time panel current after that.
        _sbPositivePay_Panel6.Text = Today.ToShortDateString()
        _sbPositivePay_Panel7.Text = Now.ToLongTimeString()


        m_strSourceFolder = ""
        m_strDestinationFolder = ""
        m_strSourceFile = ""
        m_strDestinationFile = ""

        Text = Application.ProductName
        lblSourceFolder.Text = My.Resources.SourceFolder
        lblDestinationFolder.Text = My.Resources.DestinationFolder
        lblBank.Text = My.Resources.Bank
        lblOther.Text = My.Resources.sOther
        lblSourceFile.Text = My.Resources.SourceFile
        lblDestinationFile.Text = My.Resources.DestinationFile
        fraPositivePay.Text = My.Resources.MainString2

        If LoadBanks() Then
            LoadBanksOther()
            LoadBanksDetail()
            LoadBanksHeader()
            LoadBanksCombo()
            ' The Convert, Cancel and Quit buttons share the positions of the configure OK and
            ' Cancel buttons. ConfigurePositivePay shows only one of the two sets at a time.
            cmdConvert.Top = cmdConfigureOK.Top
            cmdConvertCancel.Top = cmdConfigureOK.Top
            cmdQuit.Top = cmdConfigureCancel.Top

            If LoadDefaults() Then
                lblSourceFolder.Text = My.Resources.FolderString3 & m_strSourceFolder
                lblDestinationFolder.Text = My.Resources.FolderString2 & m_strDestinationFolder
                lblBank.Text = My.Resources.Bank & m_strBank
                ' The bank note is taken from the current m_rstBanks record only when the bank
                ' label matches that record's BankName.
                If lblBank.Text = "Bank : " & m_rstBanks.Fields("BankName").Value.ToString Then
                    m_strBankNote = m_rstBanks.Fields("BankNote").Value.ToString
                    lblBankNote.Text = lblBankNote.Text
                    lblBankNote.Visible = True
                End If
                txtSourceFile.Text = m_strSourceFile
                txtDestinationFile.Text = m_strDestinationFile
                ' When the current bank record's BankOther field is True, the extra-parameter
                ' label is shown with the text in m_strOtherLabel.
                If m_rstBanks.Fields("BankOther").Value = True Then
                    lblOther.Text = m_strOtherLabel
                    lblOther.Visible = True
                End If
                ' The setup editors open at start-up whenever either folder is missing or no bank
                ' is stored. Both branches make the same call.
                ConfigurePositivePay(Not ValidateFolderDefaults())
            Else
                ConfigurePositivePay(Not ValidateFolderDefaults())
            End If

        End If

    End Sub

    ''' <summary>
    ''' During a conversion, reactivating the form brings back the wait cursor that the deactivate
    ''' handler replaced.
    ''' </summary>
    Private Sub frmMain_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        If m_bProcess Then
            Me.Cursor = m_lCurrentCursor
        End If

    End Sub

    ''' <summary>
    ''' Clears m_bProcess, the same flag the convert Cancel button clears.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        m_bProcess = False

    End Sub

    Private Sub frmMain_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        System.Windows.Forms.Help.ShowHelp(Me, helpfile)
    End Sub

    ''' <summary>
    ''' The Caps Lock and Num Lock panels are refreshed only when a key-down event reaches the form.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        _sbPositivePay_Panel3.Enabled = My.Computer.Keyboard.CapsLock
        _sbPositivePay_Panel4.Enabled = My.Computer.Keyboard.NumLock

        Select Case e.KeyCode

            Case Keys.Insert

                If m_bInsertKey Then
                    m_bInsertKey = False
                Else
                    m_bInsertKey = True
                End If

                _sbPositivePay_Panel5.Enabled = m_bInsertKey

            Case Keys.F1
                System.Windows.Forms.Help.ShowHelp(Me, helpfile)

        End Select

    End Sub

    Private Sub frmMain_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove


        On Error GoTo ErrHandler
        sbPositivePay.Items.Item(0).Text = 0

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "Form_MouseMove")

    End Sub

    Public Sub mnuClose_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuClose.Click

        DoneWithPositivePay()

    End Sub

    Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click


        On Error GoTo ErrHandler

        frmSplash.ShowDialog()

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "mnuHelpPositivePay_Click")

    End Sub

    Public Sub mnuHelpPositivePay_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpPositivePay.Click


        On Error GoTo ErrHandler

        System.Windows.Forms.Help.ShowHelp(Me, helpfile)

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "mnuHelpPositivePay_Click")

    End Sub

    ''' <summary>
    ''' Switches to setup mode and copies the stored folder, bank and extra text values into their
    ''' editors. Assigning cboBank.Text and txtOther.Text can raise their change handlers.
    ''' </summary>
    Public Sub mnuSetup_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuSetup.Click


        On Error GoTo ErrHandler

        ConfigurePositivePay(SHOWCONFIGURE)
        m_bSetup = True
        cmdConfigureOK.Enabled = ValidateConvertDefaults()
        txtSourceFolder.Text = m_strSourceFolder
        txtSourceFolder.Focus()
        txtDestinationFolder.Text = m_strDestinationFolder
        cboBank.Text = m_strBank
        txtOther.Text = m_strTextValue

        sbPositivePay.Items.Item(0).Text = My.Resources.mnuSetupConfigure

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "mnuSetup_Click")

    End Sub

    ''' <summary>
    ''' Acts as the single switch between the two modes. The bank-ID groups here must match the
    ''' groups in SetBank and SetOther: banks 1, 11 and 170 use the cboOther list, and the other
    ''' listed banks use txtOther with a per-bank MaxLength.
    ''' </summary>
    Sub ConfigurePositivePay(ByVal ShowHide As Boolean)


        On Error GoTo ErrHandler

        If ShowHide Then
            fraPositivePay.Text = My.Resources.MainString1
        Else
            fraPositivePay.Text = My.Resources.MainString2
        End If

        txtSourceFolder.Visible = ShowHide
        cmdSourceFolder.Visible = ShowHide
        txtDestinationFolder.Visible = ShowHide
        cmdDestinationFolder.Visible = ShowHide
        cboBank.Visible = ShowHide
        txtOther.Visible = ShowHide
        lblBankNote.Text = m_strBankNote
        If m_strBank <> "" And m_strBankNote <> "" Then
            lblBankNote.Visible = True
        Else
            lblBankNote.Visible = False
        End If
        lblSourceFolder.Text = My.Resources.FolderString3 & m_strSourceFolder
        lblDestinationFolder.Text = My.Resources.FolderString2 & m_strDestinationFolder

        If m_bOther Then
            ' m_intBankID is compared against string case values, which VB converts at run time.
            ' For example, ID 28 picks the four-character text box.
            Select Case m_intBankID

                Case "1", "11", "170"
                    cboOther.Visible = ShowHide
                    txtOther.Visible = False

                Case "10"
                    cboOther.Visible = False
                    txtOther.Visible = ShowHide
                    txtOther.MaxLength = 10
                    txtOther.Width = 85

                Case "13"
                    cboOther.Visible = False
                    txtOther.Visible = ShowHide
                    txtOther.MaxLength = 5
                    txtOther.Width = 42

                Case "18", "39", "53", "70", "183", "185", "186", "193", "208", "210", "212", "214"
                    cboOther.Visible = False
                    txtOther.Visible = ShowHide
                    txtOther.MaxLength = 9
                    txtOther.Width = 85

                Case "28"
                    cboOther.Visible = False
                    txtOther.Visible = ShowHide
                    txtOther.MaxLength = 4
                    txtOther.Width = 75

                Case "203"
                    cboOther.Visible = False
                    txtOther.Visible = ShowHide
                    txtOther.MaxLength = 3
                    txtOther.Width = 42

                ' A bank that has extra-parameter records but is not listed above shows both the
                ' list and the text box.
                Case Else
                    cboOther.Visible = ShowHide
                    txtOther.Visible = ShowHide

            End Select

        Else
            cboOther.Visible = False
            txtOther.Visible = False

        End If

        cmdConfigureOK.Visible = ShowHide
        cmdConfigureCancel.Visible = ShowHide

        ' When leaving setup, Convert and View are revalidated from the stored values. The View
        ' check passes My.Resources.MainString3 as the selector, and ValidateViewDefaults returns
        ' True only for the exact texts "Source" or "Destination".
        If Not ShowHide Then
            cmdConvert.Enabled = ValidateConvertDefaults()
            cmdView.Enabled = ValidateViewDefaults(My.Resources.MainString3)
        Else
            cmdView.Enabled = False
        End If

        cmdConvert.Visible = Not ShowHide
        cmdQuit.Visible = Not ShowHide

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "ConfigurePositivePay")

    End Sub

    ''' <summary>
    ''' Returns True only when the file at source folder &amp; "\" &amp; source file exists, a
    ''' destination name is set and the bank ID is positive. For a bank with an extra parameter, the
    ''' combo value or the typed value must also be non-empty. If both are "", the result is False
    ''' without any disk check. If an error occurs, the result stays False.
    ''' </summary>
    Public Function ValidateConvertDefaults() As Boolean


        On Error GoTo ErrHandler

        ValidateConvertDefaults = False

        ' When the bank takes an extra parameter, the value chosen from the list or typed must also
        ' be non-empty.
        If m_bOther Then

            If Len(m_strComboValue) > 0 Or Len(m_strTextValue) > 0 Then
                If _
                    Dir(m_strSourceFolder & "\" & m_strSourceFile) <> "" And _
                    m_strDestinationFile <> "" And _
                    m_intBankID > 0 _
                Then
                    ValidateConvertDefaults = True
                End If

            End If

            Exit Function

        End If

        If m_strSourceFile <> "" And m_strDestinationFile <> "" Then

            If Dir(m_strSourceFolder & "\" & m_strSourceFile) <> "" And m_strDestinationFile <> "" And m_intBankID > 0 Then

                ValidateConvertDefaults = True

            End If

        End If
        Exit Function

ErrHandler:

        PPErrMsg(Err.Number, "ValidateConvertDefaults")

    End Function

    ''' <summary>
    ''' Dir with FileAttribute.Directory returns a non-empty name when the folder exists. Both
    ''' folders must exist and a bank name must be stored for the result to be True.
    ''' </summary>
    Private Function ValidateFolderDefaults() As Boolean


        On Error GoTo ErrHandler

        ValidateFolderDefaults = False
        If Dir(m_strSourceFolder, FileAttribute.Directory) <> "" And Dir(m_strDestinationFolder, FileAttribute.Directory) <> "" And m_strBank <> "" Then
            ValidateFolderDefaults = True
        End If
        Exit Function

ErrHandler:

        PPErrMsg(Err.Number, "ValidateFolderDefaults")

    End Function

    ''' <summary>
    ''' The selector has to be exactly "Source" or "Destination" to pick the path that gets checked.
    ''' Any other text, for example "source", leaves the result False.
    ''' </summary>
    Private Function ValidateViewDefaults(ByVal SourceDestination As String) As Boolean


        On Error GoTo ErrHandler

        ValidateViewDefaults = False

        If SourceDestination = "Source" Then
            If Dir(m_strSourceFolder & "\" & m_strSourceFile) <> "" Then
                ValidateViewDefaults = True
            End If
        End If

        If SourceDestination = "Destination" Then
            If Dir(m_strDestinationFolder & "\" & m_strDestinationFile) <> "" Then
                ValidateViewDefaults = True
            End If
        End If

        Exit Function

ErrHandler:

        PPErrMsg(Err.Number, "ValidateViewDefaults")

    End Function

    ''' <summary>
    ''' The defaults are saved on every exit path. The result of AddDefaults is not checked, so the
    ''' form closes even when saving returns False.
    ''' </summary>
    Private Sub DoneWithPositivePay()


        On Error GoTo ErrHandler

        AddDefaults()
        Me.Close()

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "DoneWithPositivePay")

    End Sub

    ''' <summary>
    ''' Works as a toggle. If the viewer is visible, this hides it and restores Convert and the bank
    ''' note. Otherwise it sizes the viewer inside the frame, loads m_strViewFile as plain text and
    ''' shows it. A path that cannot be loaded goes to the error handler before the viewer becomes
    ''' visible.
    ''' </summary>
    Private Sub rtbShow()


        On Error GoTo ErrHandler

        If rtbView.Visible Then

            rtbView.Visible = False
            cmdConvert.Enabled = ValidateConvertDefaults()
            cmdView.Text = My.Resources.cmdViewTextView
            If lblBank.Visible = True Or cboBank.Visible = True Then
                If m_strBankNote <> "" Then
                    lblBankNote.Visible = True
                End If

            Else
                lblBankNote.Visible = False
            End If
            Exit Sub
        End If

        cmdView.Text = My.Resources.cmdViewTextHide
        cmdConvert.Enabled = False
        lblBankNote.Visible = False

        rtbView.Height = fraPositivePay.Height - FRAMENEGATIVEOFFSET
        rtbView.Width = fraPositivePay.Width - FRAMENEGATIVEOFFSET
        rtbView.Top = fraPositivePay.Top + FRAMEPOSITIVEOFFSET
        rtbView.Left = fraPositivePay.Left + FRAMEPOSITIVEOFFSET
        rtbView.LoadFile(m_strViewFile, RichTextBoxStreamType.PlainText)
        rtbView.SelectionLength = 0
        ' Lets pending window messages run after the load, before the viewer is made visible.
        Application.DoEvents()
        rtbView.Visible = True

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "rtbShow")

    End Sub

    ''' <summary>
    ''' The filter is cleared while the combo is filled with every bank name. It is then restored,
    ''' and the bank it selects becomes the combo text. Assigning the combo text can raise cboBank's
    ''' change handlers.
    ''' </summary>
    Sub LoadBanksCombo()
        On Error GoTo ErrHandler

        Dim strFilter As String

        cboBank.Items.Clear()

        'NOTE "BankName" here is the real field name that is being
        ' used to store the bank name information
        strFilter = m_rstBanks.Filter
        m_rstBanks.Filter = ""
        m_rstBanks.MoveFirst()

        Do While Not m_rstBanks.EOF
            cboBank.Items.Add(m_rstBanks.Fields("BankName").Value)
            m_rstBanks.MoveNext()
        Loop

        m_rstBanks.MoveFirst()

        ' The ADO Filter property reads as 0 (adFilterNone) when no filter is set. In that case no
        ' bank was selected before, and the combo text is left empty.
        If strFilter <> "0" Then
            m_rstBanks.Filter = strFilter
            cboBank.Text = CStr(m_rstBanks.Fields("BankName").Value)
            SetBank()
        End If

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "LoadBanksCombo")

    End Sub

    ''' <summary>
    ''' The column read from each record is named by the current m_rstBanks record's BankOtherFilter
    ''' field. For this to work, m_rstBanks must be on the selected bank and m_rstBanksOther must be
    ''' filtered by its BankID, as SetBank arranges before calling this.
    ''' </summary>
    Private Sub LoadOtherCombo()


        On Error GoTo ErrHandler

        cboOther.Items.Clear()

        m_rstBanksOther.MoveFirst()

        Do While Not m_rstBanksOther.EOF
            cboOther.Items.Add(m_rstBanksOther.Fields(CStr(m_rstBanks.Fields("BankOtherFilter").Value)).Value)
            m_rstBanksOther.MoveNext()
        Loop

        SetOther()

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "LoadOtherCombo")

    End Sub

    Private Sub LoadOtherTxt()


        On Error GoTo ErrHandler

        SetOther()


        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "LoadOtherTxt")

    End Sub

    ''' <summary>
    ''' Filters m_rstBanks on the exact bank name, with single quotes doubled (O'Neil becomes
    ''' 'O''Neil'), and takes the ID and note from the first match. The other, header and detail
    ''' recordsets are then filtered by that ID. If any "other" records match, the bank has an extra
    ''' parameter, and its list or text box is prepared.
    ''' </summary>
    Private Sub SetBank()


        On Error GoTo ErrHandler

        m_rstBanks.Filter = "BankName = '" & Replace(cboBank.Text, "'", "''") & "'"
        m_rstBanks.Requery()

        m_strBank = cboBank.Text
        m_intBankID = CShort(m_rstBanks.Fields("BankID").Value)

        lblBank.Text = My.Resources.Bank & cboBank.Text
        m_strBankNote = m_rstBanks.Fields("BankNote").Value.ToString
        lblBankNote.Text = m_strBankNote

        'Bank note label
        If lblBank.Visible = True Or cboBank.Visible = True Then
            If m_strBankNote <> "" Then
                lblBankNote.Visible = True
            End If
        Else
            lblBankNote.Visible = False
        End If

        ' These three filters limit the other, header and detail recordsets to the chosen bank.
        ' The RecordCount below depends on the "other" filter being applied first.
        m_rstBanksOther.Filter = "BankID = " & m_intBankID
        m_rstBanksHeader.Filter = "BankID = " & m_intBankID
        m_rstBanksDetail.Filter = "BankID = " & m_intBankID

        Dim bIsOther As Boolean

        bIsOther = m_rstBanksOther.RecordCount > 0

        If bIsOther Then ' LOAD TXT BOX OR LIST BOX

            Select Case CStr(m_intBankID)

                Case "1", "11", "170"
                    ' The previous list choice is cleared before the list is rebuilt, so a value
                    ' from another bank is not carried into SetOther's filter.
                    m_strComboValue = ""
                    LoadOtherCombo()

                Case "10", "13", "18", "28", "53", "39", "70", "183", "185", "186", "193", "203", "208", "210", "212", "214"
                    LoadOtherTxt()

            End Select

        End If

        ' m_bOther is set only after the controls are loaded, and it controls whether
        ' ValidateConvertDefaults and ConfigurePositivePay use the extra parameter.
        m_bOther = bIsOther

        Select Case CStr(m_intBankID)

            Case "1", "11", "170"
                lblOther.Visible = True
                cboOther.Visible = True
                txtOther.Visible = False

            Case "10"
                lblOther.Visible = True
                cboOther.Visible = False
                txtOther.Visible = True
                txtOther.MaxLength = 10
                txtOther.Width = 85

            Case "13"
                lblOther.Visible = True
                cboOther.Visible = False
                txtOther.Visible = True
                txtOther.MaxLength = 5
                txtOther.Width = 42

            Case "18", "39", "53", "70", "183", "185", "186", "193", "208", "210", "212", "214"
                lblOther.Visible = True
                cboOther.Visible = False
                txtOther.Visible = True
                txtOther.MaxLength = 9
                txtOther.Width = 85

            Case "28"
                lblOther.Visible = True
                cboOther.Visible = False
                txtOther.Visible = True
                txtOther.MaxLength = 4
                txtOther.Width = 75

            Case "203"
                lblOther.Visible = True
                cboOther.Visible = False
                txtOther.Visible = True
                txtOther.MaxLength = 3
                txtOther.Width = 75

            Case Else
                lblOther.Visible = False
                cboOther.Visible = False
                txtOther.Visible = False

        End Select

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "SetBank")

    End Sub

    ''' <summary>
    ''' Turns the extra parameter into m_strOtherValue and into the label text, and filters
    ''' m_rstBanksOther to the matching row. The filter is built as BankOtherFilter &amp; " ='"
    ''' &amp; value &amp; "'", so a field named Account with value A1 gives Account ='A1'. Bank IDs
    ''' outside the three groups below change nothing.
    ''' </summary>
    Private Sub SetOther()


        On Error GoTo ErrHandler

        If m_intBankID = 1 Or m_intBankID = 11 Or m_intBankID = 170 Then
            cboOther.Text = m_strComboValue
            m_rstBanksOther.Filter = m_rstBanks.Fields("BankOtherFilter").Value & " ='" & Replace(m_strComboValue, "'", "''") & "'"

            ' For list banks, BankOtherValue is read only when a value is chosen. With an empty
            ' choice, m_strOtherValue keeps whatever value it held before.
            If m_strComboValue <> "" Then
                m_strOtherValue = CStr(m_rstBanksOther.Fields("BankOtherValue").Value)

            End If
            lblOther.Text = m_rstBanks.Fields("BankOtherLabel").Value & " " & m_strComboValue

        End If

        If m_intBankID = 10 Or m_intBankID = 18 Or m_intBankID = 28 Or _
             m_intBankID = 53 Or m_intBankID = 39 Or m_intBankID = 70 Or _
             m_intBankID = 183 Or m_intBankID = 185 Or m_intBankID = 186 Or _
             m_intBankID = 193 Or m_intBankID = 203 Or m_intBankID = 208 Or _
             m_intBankID = 210 Or m_intBankID = 212 Or m_intBankID = 214 Then
            lblOther.Text = m_strTextValue
            m_rstBanksOther.Filter = m_rstBanks.Fields("BankOtherFilter").Value & " ='" & Replace(m_strTextValue, "'", "''") & "'"
            ' For text-box banks, the typed value itself is used as the value.
            m_strOtherValue = m_strTextValue
            lblOther.Text = m_rstBanks.Fields("BankOtherLabel").Value & " " & m_strTextValue
        End If

        ' Bank 13 keeps only the first five characters and writes them back to the box. For
        ' example, 1234567 becomes 12345. Writing the box raises txtOther_TextChanged again, which
        ' reruns this method with the already trimmed value.
        If m_intBankID = 13 Then
            m_strTextValue = Mid(m_strTextValue, 1, 5)
            txtOther.Text = m_strTextValue
            lblOther.Text = m_strTextValue
            m_rstBanksOther.Filter = m_rstBanks.Fields("BankOtherFilter").Value & " ='" & Replace(m_strTextValue, "'", "''") & "'"
            m_strOtherValue = m_strTextValue
            lblOther.Text = m_rstBanks.Fields("BankOtherLabel").Value & " " & m_strTextValue
        End If

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "SetOther")

    End Sub

    ''' <summary>
    ''' Outside setup, Convert is enabled as soon as the destination name is non-empty, while View
    ''' requires the file to exist. The full check runs later through ValidateConvertDefaults.
    ''' </summary>
    Private Sub txtDestinationFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDestinationFile.Click


        On Error GoTo ErrHandler


        Application.DoEvents()
        m_strViewFile = m_strDestinationFolder & "\" & m_strDestinationFile

        If Not m_bSetup Then
            If m_strDestinationFile = "" Then
                cmdConvert.Enabled = False
                cmdView.Enabled = False
                sbPositivePay.Items.Item(0).Text = My.Resources.ViewString2

            Else
                cmdConvert.Enabled = True
                cmdView.Enabled = ValidateViewDefaults("Destination")
                sbPositivePay.Items.Item(0).Text = My.Resources.ViewString2 & m_strViewFile

            End If

        End If

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "DestinationFile_Click")

    End Sub

    ''' <summary>
    ''' The viewer opens only when the destination file exists, and never while the setup editors
    ''' are shown.
    ''' </summary>
    Private Sub txtDestinationFile_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDestinationFile.DoubleClick


        On Error GoTo ErrHandler

        If Not m_bSetup Then
            If ValidateViewDefaults("Destination") Then
                rtbShow()
            End If
        End If

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "DestinationFile_DblClick")

    End Sub

    ''' <summary>
    ''' Selects the whole name in setup mode so that typing replaces it.
    ''' </summary>
    Private Sub txtDestinationFile_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDestinationFile.Enter

        If m_bSetup Then
            txtDestinationFile.SelectionStart = 0
            txtDestinationFile.SelectionLength = Len(txtDestinationFile.Text)
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the view path from the current folder and name. View is enabled only if that file
    ''' exists.
    ''' </summary>
    Private Sub txtDestinationFile_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDestinationFile.GotFocus
        cmdView.Enabled = ValidateViewDefaults("Destination")

        m_strViewFile = m_strDestinationFolder & "\" & m_strDestinationFile
        cmdView.Enabled = ValidateViewDefaults("Destination")
        sbPositivePay.Items(0).Text = My.Resources.ViewString2 & m_strViewFile
    End Sub

    ''' <summary>
    ''' The typed text is copied into m_strDestinationFile before the view path is built, so the
    ''' status bar shows the name that was just typed.
    ''' </summary>
    Private Sub txtDestinationFile_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDestinationFile.KeyUp


        On Error GoTo ErrHandler
        Application.DoEvents()
        m_strDestinationFile = txtDestinationFile.Text
        m_strViewFile = m_strDestinationFolder & "\" & m_strDestinationFile


        If Not m_bSetup Then
            If m_strDestinationFile = "" Then
                cmdConvert.Enabled = False
                cmdView.Enabled = False
                sbPositivePay.Items.Item(0).Text = My.Resources.ViewString2

            Else
                cmdConvert.Enabled = True
                cmdView.Enabled = ValidateViewDefaults("Destination")

                sbPositivePay.Items.Item(0).Text = My.Resources.ViewString2 & m_strViewFile

            End If

        End If
        Exit Sub


ErrHandler:

        PPErrMsg(Err.Number, "DestinationFile_KeyUp")

    End Sub

    ''' <summary>
    ''' Selects the whole folder path for replacement and refreshes the Convert button from the
    ''' stored values.
    ''' </summary>
    Private Sub txtDestinationFolder_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDestinationFolder.Enter

        txtDestinationFolder.SelectionStart = 0
        txtDestinationFolder.SelectionLength = Len(txtDestinationFolder.Text)
        cmdConvert.Enabled = ValidateConvertDefaults()

    End Sub

    ''' <summary>
    ''' Same as the destination click, except that Convert uses the full ValidateConvertDefaults
    ''' check here.
    ''' </summary>
    Private Sub txtSourceFile_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSourceFile.Click


        On Error GoTo ErrHandler

        Application.DoEvents()
        m_strViewFile = m_strSourceFolder & "\" & m_strSourceFile

        If Not m_bSetup Then
            If m_strSourceFile = "" Then
                cmdConvert.Enabled = False
                cmdView.Enabled = False
                sbPositivePay.Items.Item(0).Text = My.Resources.ViewString2 & m_strViewFile
            Else
                cmdConvert.Enabled = ValidateConvertDefaults()
                cmdView.Enabled = ValidateViewDefaults("Source")
                sbPositivePay.Items.Item(0).Text = My.Resources.ViewString2 & m_strViewFile
            End If
        End If

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "SourceFile_Click")

    End Sub

    Private Sub txtSourceFile_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSourceFile.DoubleClick


        On Error GoTo ErrHandler

        If Not m_bSetup Then
            If ValidateViewDefaults("Source") Then
                rtbShow()
            End If
        End If

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "SourceFile_DblClick")

    End Sub

    Private Sub txtSourceFile_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSourceFile.Enter

        If m_bSetup Then

            txtSourceFile.SelectionStart = 0
            txtSourceFile.SelectionLength = Len(txtSourceFile.Text)

        End If

    End Sub

    Private Sub txtSourceFile_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSourceFile.GotFocus

        m_strViewFile = m_strSourceFolder & "\" & m_strSourceFile
        cmdView.Enabled = ValidateViewDefaults("Source")
        sbPositivePay.Items(0).Text = My.Resources.ViewString2 & m_strViewFile

    End Sub

    ''' <summary>
    ''' Outside setup, Convert and View are refreshed and the status bar shows the path. In setup
    ''' mode, only the OK button is refreshed, using the same convert check.
    ''' </summary>
    Private Sub txtSourceFile_KeyUp(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtSourceFile.KeyUp


        On Error GoTo ErrHandler

        Application.DoEvents()
        m_strSourceFile = txtSourceFile.Text
        m_strViewFile = m_strSourceFolder & "\" & m_strSourceFile


        If Not m_bSetup Then
            If m_strSourceFile = "" Then
                cmdConvert.Enabled = False
                cmdView.Enabled = False
                sbPositivePay.Items.Item(0).Text = My.Resources.ViewString2

            Else
                cmdConvert.Enabled = ValidateConvertDefaults()
                cmdView.Enabled = ValidateViewDefaults(My.Resources.MainString3)
                sbPositivePay.Items.Item(0).Text = My.Resources.ViewString2 & m_strViewFile

            End If

        Else
            cmdConfigureOK.Enabled = ValidateConvertDefaults()

        End If

        Exit Sub

ErrHandler:

        PPErrMsg(Err.Number, "SourceFile_KeyUp")

    End Sub


    Private Sub txtSourceFolder_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSourceFolder.Enter

        txtSourceFolder.SelectionStart = 0
        txtSourceFolder.SelectionLength = Len(txtSourceFolder.Text)
        cmdConvert.Enabled = ValidateConvertDefaults()

    End Sub

    Private Sub frmMain_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        System.Windows.Forms.Help.ShowHelp(Me, helpfile)


    End Sub

    ''' <summary>
    ''' Keeps the time panel current. SetDefaults writes the first value.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        _sbPositivePay_Panel7.Text = Now.ToLongTimeString()
    End Sub

    ''' <summary>
    ''' Runs on every change to the text, including changes made by the folder dialog, so the stored
    ''' folder follows the box and both buttons are revalidated.
    ''' </summary>
    Private Sub txtSourceFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSourceFolder.TextChanged
        m_strSourceFolder = txtSourceFolder.Text
        cmdConfigureOK.Enabled = ValidateFolderDefaults()
        cmdConvert.Enabled = ValidateConvertDefaults()
    End Sub


    Private Sub txtDestinationFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDestinationFolder.TextChanged
        m_strDestinationFolder = txtDestinationFolder.Text
        cmdConfigureOK.Enabled = ValidateFolderDefaults()
        cmdConvert.Enabled = ValidateConvertDefaults()

    End Sub

    ''' <summary>
    ''' Convert is enabled just because the name is non-empty, and the file's existence is checked
    ''' only for View. The full check is done by the click and key handlers and by
    ''' ConfigurePositivePay.
    ''' </summary>
    Private Sub txtSourceFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSourceFile.TextChanged
        m_strSourceFile = txtSourceFile.Text
        cmdView.Enabled = ValidateViewDefaults("Source")
        cmdConfigureOK.Enabled = ValidateFolderDefaults()

        If m_strSourceFile = "" Then
            cmdConvert.Enabled = False
        Else
            cmdConvert.Enabled = True
        End If

    End Sub

    Private Sub txtDestinationFile_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDestinationFile.TextChanged
        m_strDestinationFile = txtDestinationFile.Text
        cmdView.Enabled = ValidateViewDefaults("Destination")
        cmdConfigureOK.Enabled = ValidateFolderDefaults()

        If m_strDestinationFile = "" Then
            cmdConvert.Enabled = False
        Else
            cmdConvert.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' During a conversion, the saved cursor is shown while focus is outside the form, and the
    ''' Enter handler below brings back the wait cursor.
    ''' </summary>
    Private Sub frmMain_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Leave

        If m_bProcess Then
            Me.Cursor = m_lSaveCursor
        End If


    End Sub

    Private Sub frmMain_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Enter
        If m_bProcess Then
            Me.Cursor = m_lCurrentCursor
        End If
    End Sub

    Private Sub frmMain_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Cursor = m_lSaveCursor
    End Sub

    ''' <summary>
    ''' Shows an arrow over the menu. Leaving it restores m_lCurrentCursor, which is the wait cursor
    ''' during a conversion and the saved cursor otherwise.
    ''' </summary>
    Private Sub MainMenu1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu1.MouseEnter
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub MainMenu1_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu1.MouseHover
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub MainMenu1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenu1.MouseLeave
        Me.Cursor = m_lCurrentCursor

    End Sub

    Private Sub cmdQuit_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuit.MouseHover
        Me.Cursor = Cursors.Arrow
    End Sub

    Private Sub cmdQuit_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdQuit.MouseLeave
        Me.Cursor = m_lCurrentCursor
    End Sub

    ''' <summary>
    ''' Clears m_bProcess and marks the run as cancelled. cmdConvert_Click reads both flags after
    ''' ReadCheckFile returns and shows the cancelled status.
    ''' </summary>
    Private Sub cmdConvertCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdConvertCancel.Click

        m_bProcess = False
        m_bCancelConvert = True
    End Sub

    Private Sub lblSourceFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSourceFolder.Click

    End Sub

    ''' <summary>
    ''' An empty bank text disables OK and shows a warning each time the text becomes empty.
    ''' </summary>
    Private Sub cboBank_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboBank.TextChanged
        If cboBank.Text = "" Then
            cmdConfigureOK.Enabled = False
            MsgBox("You must select a bank", MsgBoxStyle.Critical, "Positive Pay")
        End If
    End Sub
End Class
