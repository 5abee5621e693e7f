<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SettingFieldbus
    Inherits System.Windows.Forms.Form
    Implements IActivate '<---- thêm vào

    Private components As System.ComponentModel.IContainer

    'Extend from Fieldbus UI early version 
    ''' <summary>
    ''' The array is Nothing until it is sized or assigned, so reading its Length or an element
    ''' before then throws.
    ''' </summary>
    Dim RxPDO() As PDOMapping
    ''' <summary>
    ''' As with RxPDO, this is Nothing until sized or assigned.
    ''' </summary>
    Dim TxPDO() As PDOMapping

End Class
