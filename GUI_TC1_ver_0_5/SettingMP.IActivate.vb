' Lets callers drive the SettingMP form through IActivate: reactivating and deactivating reuse the
' form's own activation handlers, and initializing selects the first tab.
Option Strict Off
Option Explicit On
Imports ComLib.Modbus
Imports ModbusTypes
Imports ModbusDevices
Imports ComLib.Utility
Imports Framework.Controls.ProgressBarControl
Imports System

Partial Public Class SettingMP
    Inherits System.Windows.Forms.Form
    Implements IActivate
#Region "Khai bao"
#End Region
    Public Sub ReActivate() Implements IActivate.ReActivate
        ' Calls the handler directly outside a real event, with the form as sender and Nothing as
        ' event arguments.
        SettingMP_Activated(Me, Nothing)
    End Sub
    Public Sub DeActivate() Implements IActivate.DeActivate
        SettingMP_Deactivate(Me, Nothing)
    End Sub
    Public Sub Initialize() Implements IActivate.Initialize
        ' Index 0 selects the first tab page.
        tabControlSelectedIndexSet(tabControl, 0)
    End Sub
End Class
