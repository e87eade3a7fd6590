Option Strict On
Option Explicit On

Imports System

Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()>  _
    Friend Module Resources
        
        Private resourceMan As Global.System.Resources.ResourceManager
        
        Private resourceCulture As Global.System.Globalization.CultureInfo
        
        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("PositivePay.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property
        
        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set
                resourceCulture = value
            End Set
        End Property
        
        Friend ReadOnly Property _sbPositivePay_Panel1() As String
            Get
                Return ResourceManager.GetString("_sbPositivePay_Panel1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _sbPositivePay_Panel2() As String
            Get
                Return ResourceManager.GetString("_sbPositivePay_Panel2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _sbPositivePay_Panel3() As String
            Get
                Return ResourceManager.GetString("_sbPositivePay_Panel3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _sbPositivePay_Panel4() As String
            Get
                Return ResourceManager.GetString("_sbPositivePay_Panel4", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _sbPositivePay_Panel5() As String
            Get
                Return ResourceManager.GetString("_sbPositivePay_Panel5", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property _sbPositivePay_Panel6() As String
            Get
                Return ResourceManager.GetString("_sbPositivePay_Panel6", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AppName() As String
            Get
                Return ResourceManager.GetString("AppName", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property AppVersion() As String
            Get
                Return ResourceManager.GetString("AppVersion", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Bank() As String
            Get
                Return ResourceManager.GetString("Bank", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Cancel() As String
            Get
                Return ResourceManager.GetString("Cancel", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property CAPS() As String
            Get
                Return ResourceManager.GetString("CAPS", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cboBank() As String
            Get
                Return ResourceManager.GetString("cboBank", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cboOther() As String
            Get
                Return ResourceManager.GetString("cboOther", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdConfigureCancel() As String
            Get
                Return ResourceManager.GetString("cmdConfigureCancel", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdConfigureCancelToolTip() As String
            Get
                Return ResourceManager.GetString("cmdConfigureCancelToolTip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdConfigureOK() As String
            Get
                Return ResourceManager.GetString("cmdConfigureOK", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdConfigureOKToolTip() As String
            Get
                Return ResourceManager.GetString("cmdConfigureOKToolTip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdConvert() As String
            Get
                Return ResourceManager.GetString("cmdConvert", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdConvertToolTip() As String
            Get
                Return ResourceManager.GetString("cmdConvertToolTip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdDestinationFile() As String
            Get
                Return ResourceManager.GetString("cmdDestinationFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdDestinationFolder() As String
            Get
                Return ResourceManager.GetString("cmdDestinationFolder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdOK() As String
            Get
                Return ResourceManager.GetString("cmdOK", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdQuit() As String
            Get
                Return ResourceManager.GetString("cmdQuit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdQuitToolTip() As String
            Get
                Return ResourceManager.GetString("cmdQuitToolTip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdSourceFile() As String
            Get
                Return ResourceManager.GetString("cmdSourceFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdSourceFolder() As String
            Get
                Return ResourceManager.GetString("cmdSourceFolder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdView() As String
            Get
                Return ResourceManager.GetString("cmdView", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdViewTextHide() As String
            Get
                Return ResourceManager.GetString("cmdViewTextHide", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdViewTextView() As String
            Get
                Return ResourceManager.GetString("cmdViewTextView", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property cmdViewToolTip() As String
            Get
                Return ResourceManager.GetString("cmdViewToolTip", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Convert1() As String
            Get
                Return ResourceManager.GetString("Convert1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Convert2() As String
            Get
                Return ResourceManager.GetString("Convert2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property Convert3() As String
            Get
                Return ResourceManager.GetString("Convert3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DestinationFile() As String
            Get
                Return ResourceManager.GetString("DestinationFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property DestinationFolder() As String
            Get
                Return ResourceManager.GetString("DestinationFolder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ellipeses() As String
            Get
                Return ResourceManager.GetString("ellipeses", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FolderString1() As String
            Get
                Return ResourceManager.GetString("FolderString1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FolderString2() As String
            Get
                Return ResourceManager.GetString("FolderString2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property FolderString3() As String
            Get
                Return ResourceManager.GetString("FolderString3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property fraPositivePay() As String
            Get
                Return ResourceManager.GetString("fraPositivePay", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmMain() As String
            Get
                Return ResourceManager.GetString("frmMain", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property frmSplash() As String
            Get
                Return ResourceManager.GetString("frmSplash", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property INS() As String
            Get
                Return ResourceManager.GetString("INS", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property lblBank() As String
            Get
                Return ResourceManager.GetString("lblBank", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property lblCopyright() As String
            Get
                Return ResourceManager.GetString("lblCopyright", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property lblDestinationFile() As String
            Get
                Return ResourceManager.GetString("lblDestinationFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property lblDestinationFolder() As String
            Get
                Return ResourceManager.GetString("lblDestinationFolder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property lblMessage() As String
            Get
                Return ResourceManager.GetString("lblMessage", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property lblOther() As String
            Get
                Return ResourceManager.GetString("lblOther", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property lblSourceFile() As String
            Get
                Return ResourceManager.GetString("lblSourceFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property lblSourceFolder() As String
            Get
                Return ResourceManager.GetString("lblSourceFolder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property lblVersion() As String
            Get
                Return ResourceManager.GetString("lblVersion", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MainString1() As String
            Get
                Return ResourceManager.GetString("MainString1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MainString2() As String
            Get
                Return ResourceManager.GetString("MainString2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property MainString3() As String
            Get
                Return ResourceManager.GetString("MainString3", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnuClose() As String
            Get
                Return ResourceManager.GetString("mnuClose", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnuFile() As String
            Get
                Return ResourceManager.GetString("mnuFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnuHelp() As String
            Get
                Return ResourceManager.GetString("mnuHelp", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnuHelpAbout() As String
            Get
                Return ResourceManager.GetString("mnuHelpAbout", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnuHelpAboutText() As String
            Get
                Return ResourceManager.GetString("mnuHelpAboutText", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnuHelpPositivePay() As String
            Get
                Return ResourceManager.GetString("mnuHelpPositivePay", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnuSetup() As String
            Get
                Return ResourceManager.GetString("mnuSetup", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property mnuSetupConfigure() As String
            Get
                Return ResourceManager.GetString("mnuSetupConfigure", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property NUM() As String
            Get
                Return ResourceManager.GetString("NUM", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property OK() As String
            Get
                Return ResourceManager.GetString("OK", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property OK2() As String
            Get
                Return ResourceManager.GetString("OK2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property PPICO() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("PPICO", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
        
        Friend ReadOnly Property Quit() As String
            Get
                Return ResourceManager.GetString("Quit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ReadCheckFile1() As String
            Get
                Return ResourceManager.GetString("ReadCheckFile1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property rtbView() As String
            Get
                Return ResourceManager.GetString("rtbView", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sbPositivePay() As String
            Get
                Return ResourceManager.GetString("sbPositivePay", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sContents() As String
            Get
                Return ResourceManager.GetString("sContents", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sConvert() As String
            Get
                Return ResourceManager.GetString("sConvert", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sDate() As String
            Get
                Return ResourceManager.GetString("sDate", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sExit() As String
            Get
                Return ResourceManager.GetString("sExit", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sFile() As String
            Get
                Return ResourceManager.GetString("sFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sHelp() As String
            Get
                Return ResourceManager.GetString("sHelp", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sOther() As String
            Get
                Return ResourceManager.GetString("sOther", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SourceFile() As String
            Get
                Return ResourceManager.GetString("SourceFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property SourceFolder() As String
            Get
                Return ResourceManager.GetString("SourceFolder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sSetup() As String
            Get
                Return ResourceManager.GetString("sSetup", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property sTime() As String
            Get
                Return ResourceManager.GetString("sTime", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property StringX() As String
            Get
                Return ResourceManager.GetString("StringX", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ToolStripContainer1() As String
            Get
                Return ResourceManager.GetString("ToolStripContainer1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ToolStripContainer2() As String
            Get
                Return ResourceManager.GetString("ToolStripContainer2", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property txtDestinationFile() As String
            Get
                Return ResourceManager.GetString("txtDestinationFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property txtDestinationFolder() As String
            Get
                Return ResourceManager.GetString("txtDestinationFolder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property txtSourceFile() As String
            Get
                Return ResourceManager.GetString("txtSourceFile", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property txtSourceFolder() As String
            Get
                Return ResourceManager.GetString("txtSourceFolder", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property View() As String
            Get
                Return ResourceManager.GetString("View", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ViewString1() As String
            Get
                Return ResourceManager.GetString("ViewString1", resourceCulture)
            End Get
        End Property
        
        Friend ReadOnly Property ViewString2() As String
            Get
                Return ResourceManager.GetString("ViewString2", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
