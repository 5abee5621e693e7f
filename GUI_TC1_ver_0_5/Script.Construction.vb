Imports System.ComponentModel
Imports System.IO
Imports System.Threading.Thread

Partial Public Class Script
    Inherits System.Windows.Forms.Form
    Implements IActivate

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose; when disposing is False
            ' the call comes from the finalizer, where other managed objects must not be touched.
            ' components stays Nothing when the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its resources even when disposing
            ' the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項

#Region "Parameter"
    Public functionPath As String = ""
    Public Ini_Operator As Boolean = False
    Private flag_DeleteGenFile As Boolean = True 'For Deleting Generated file from C code

    Private crcCalculator As CRC_32 = New CRC_32()

    Private parameterRecord As Script_VM_Variable = New Script_VM_Variable() 'For Recording VM Parameter
    Private tip As Script_TipTool = New Script_TipTool() 'For Tip Parameter
    Private viewer As Script_RegisterView = New Script_RegisterView()
    Private sendProgress As Script_SendProgress = New Script_SendProgress()
    Private bpListAct As Integer = 0 'When view have message, bpListAct =1
    Private canlisten As Boolean = False
    Private isPause As Boolean = False
    Private breakpointSend As Boolean = False
    Dim flag_UpdateReg As Boolean = False
    Private askSaveFile As Boolean = False

    Private flag_ConnectStatus As Boolean = False

    Private fileIsNonReady As Boolean = False 'For compile and machine code function
    Private fileFormatNotCorrect As Boolean = False

    Private strAssemblyPath As String = ""
    Private machineCodePath As String = ""
    Private lnkPathFolder As String = ""
    Private lnkPath As String = ""
    Private flashCodeFile As String = ""
    Private ZipFilePath As String = ""
    Private flashBegin As String = "0"
    Private flashWrn As FLASH_Warn = FLASH_Warn.No_Warn

    ''' <summary>
    ''' For TabPage Saving
    ''' </summary>
    Dim TabPage_List As List(Of ScriptTabPage) = New List(Of ScriptTabPage)

    ''' <summary>
    ''' For Copy and Paste to Change VND
    ''' </summary>
    Dim Paste_List As List(Of PasteItem) = New List(Of PasteItem)


    Dim Label_List As List(Of Label2Step) = New List(Of Label2Step) 'For Label Mapping step

    ''' <summary>
    ''' Stacks hand back the most recent operation first, the order needed to undo or redo edits one
    ''' step at a time.
    ''' </summary>
    Private Operate_Stack As Stack(Of Operator_t) = New Stack(Of Operator_t)
    Private Forward_Stack As Stack(Of Operator_t) = New Stack(Of Operator_t)
    Private unit_VM As String = "mm"

    Private agent As ComLib.RS232Agent = ComLib.RS232Agent.Instance
#End Region
    Public Sub New()

        ' 此為設計工具所需的呼叫。
        InitializeComponent()

        ' 在 InitializeComponent() 呼叫之後加入任何初始設定。

    End Sub
    Private firstLoad As Boolean = True
    Private checkSaving As Boolean = False

End Class
