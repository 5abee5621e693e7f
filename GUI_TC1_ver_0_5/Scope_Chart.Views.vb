Partial Public Class Scope_Chart

    ''' <summary>
    ''' The Tag of each view item in tsbPaintingType, as Get_SubPlotType saves it and Set_Checked
    ''' reads it back.
    ''' </summary>
    Private Const Chart_Normal As Integer = 0
    Private Const Chart_FFT As Integer = 1
    Private Const Chart_Plot_XY As Integer = 2
    Private Const Chart_Statistics As Integer = 3

    ''' <summary>
    ''' The scope's channel count, CH1 to CH8.
    ''' </summary>
    Private Const Ch_Max As Integer = 8

End Class
