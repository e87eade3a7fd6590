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
    Private WithEvents m_timer As New Timer With {.Interval = 50}

    Protected Shared ReadOnly Property ProgramFolder As String
        Get
            Return PositivePay.My.MyProject.Application.Info.DirectoryPath
        End Get
    End Property

    Protected Sub New()
        Directory.CreateDirectory(Folder)
        File.Delete(Path.Combine(ProgramFolder, "Defaults"))
        m_timer.Start()
    End Sub

    ''' <summary>
    ''' The program's own main form, made and shown on first use.
    ''' </summary>
    Friend Function MainForm() As PositivePay.frmMain
        Dim f As PositivePay.frmMain = PositivePay.My.MyProject.Forms.frmMain
        If Not f.Visible Then f.Show()
        Return f
    End Function

    Private Sub m_timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_timer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_timer.Dispose()
        PositivePay.My.MyProject.Forms.frmMain = Nothing
        Directory.Delete(Folder, True)
    End Sub

End Class
