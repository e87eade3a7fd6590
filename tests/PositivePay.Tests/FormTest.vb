Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test starts the main form as the program does, with no Defaults file unless the test
''' saves one, in a folder of its own for check registers and outputs. A timer answers every
''' message box that the program shows and keeps its text.
''' </summary>
Public MustInherit Class FormTest
    Implements IDisposable

    Protected ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Protected ReadOnly Messages As New List(Of String)
    Protected Answer As DialogResult = DialogResult.OK
    ''' <summary>What a user does in a file or folder dialog when it opens.</summary>
    Protected DialogAction As Action(Of Object)
    Private WithEvents m_timer As New Timer With {.Interval = 50}

    ''' <summary>The README's example check register: two checks, the second void.</summary>
    Protected Shared ReadOnly Register() As String = {
        "Company: Sample-Co" & vbTab,
        "Account:" & vbTab & "123456789" & vbTab,
        "Bank:" & vbTab & "021-000-021" & vbTab,
        "1001" & vbTab & "12/01/2026" & vbTab & "Acme Supply" & vbTab & "123.45" & vbTab & "False" & vbTab & "CHK" & vbTab & vbTab,
        "1002" & vbTab & "12/02/2026" & vbTab & "Beta, Services" & vbTab & "1,000.00" & vbTab & "True" & vbTab & "CHK" & vbTab & vbTab}

    Protected Shared ReadOnly Property ProgramFolder As String
        Get
            Return PositivePay.My.MyProject.Application.Info.DirectoryPath
        End Get
    End Property

    Protected Sub New()
        ' The registers in the tests carry US dates and amounts.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.InvariantCulture
        Directory.CreateDirectory(Folder)
        File.Delete(Path.Combine(ProgramFolder, "Defaults"))
        Restart()
        m_timer.Start()
    End Sub

    ''' <summary>
    ''' As a new start of the program: the main form is closed and the module's variables go back to
    ''' their first values. The Defaults file stays.
    ''' </summary>
    Protected Sub Restart()
        PositivePay.My.MyProject.Forms.frmMain = Nothing
        For Each member As FieldInfo In GetType(PositivePay.modPositivePay).GetFields(BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
            If Not member.IsLiteral Then member.SetValue(Nothing, Nothing)
        Next
        GetType(PositivePay.modPositivePay).TypeInitializer.Invoke(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' The program's own main form, made and shown on first use.
    ''' </summary>
    Friend Function MainForm() As PositivePay.frmMain
        Dim f As PositivePay.frmMain = PositivePay.My.MyProject.Forms.frmMain
        If Not f.Visible Then f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Writes the check register, then in Setup chooses the folders, the bank and its parameter,
    ''' names the source and destination files and clicks OK, as a user would.
    ''' </summary>
    Friend Function SetUp(ByVal bank As String, ByVal other As String, ByVal ParamArray register() As String) As PositivePay.frmMain
        File.WriteAllText(Path.Combine(Folder, "register.txt"), String.Join(vbCrLf, register) & vbCrLf)
        Dim f As PositivePay.frmMain = MainForm()
        f.mnuSetup.PerformClick()
        f.txtSourceFolder.Text = Folder
        f.txtDestinationFolder.Text = Folder
        f.cboBank.Text = bank
        If f.cboOther.Visible Then f.cboOther.Text = other
        If f.txtOther.Visible Then f.txtOther.Text = other
        f.txtSourceFile.Text = "register.txt"
        f.txtDestinationFile.Text = "out.txt"
        f.cmdConfigureOK.PerformClick()
        Return f
    End Function

    ''' <summary>
    ''' Clicks Convert and gives the lines of the file written, or Nothing when none was written.
    ''' </summary>
    Friend Function Convert(ByVal f As PositivePay.frmMain) As String()
        f.cmdConvert.PerformClick()
        Dim output As String = Path.Combine(Folder, "out.txt")
        If Not File.Exists(output) Then Return Nothing
        Return File.ReadAllText(output).Split({vbCrLf}, StringSplitOptions.None)
    End Function

    Private Sub m_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "DialogForm" Then
                m_timer.Stop()
                DialogAction(Field(f, "owner"))
                m_timer.Start()
            ElseIf f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(Field(f, "msgbox_text")))
                f.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>Raises a control's event as the host does on a key, click or mouse move.</summary>
    Protected Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    ''' <summary>A private field of one of the host's dialogs.</summary>
    Protected Shared Function Field(ByVal owner As Object, ByVal name As String) As Object
        Dim type As Type = owner.GetType()
        Do While type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance) Is Nothing
            type = type.BaseType
        Loop
        Return type.GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(owner)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
        PositivePay.My.MyProject.Forms.frmMain = Nothing
        Directory.Delete(Folder, True)
    End Sub

End Class
