''' <summary>
''' One ToolTip instance serves every control passed to Set_ToolTip.
''' </summary>
Public Class Script_TipTool
    '----List Tooltip-----
    Private TipType As New System.Windows.Forms.ToolTip            'Type of pin
    Public Sub New()
        '-----------------------Pin Type ToolTip---------------------------------

        TipType.Active = True                       'bật lên hoặc tắt popup Tooltip
        TipType.Active = True
        ' AutomaticDelay also sets the other delays (200 gives InitialDelay 200, AutoPopDelay
        ' 2000, ReshowDelay 40), so it must come before the explicit values below.
        TipType.AutomaticDelay = 200                 'default: 500
        TipType.AutoPopDelay = 20000                'default: 5000
        TipType.BackColor = Color.Black             'Màu nền
        TipType.ForeColor = Color.Lime              'Màu Text
        TipType.InitialDelay = 500                  'thời gian giữ delay cho tooltip default: 500
        TipType.IsBalloon = True                    'Dạng hình tròn hoặc chữ nhật
        TipType.OwnerDraw = True                    'Có vẽ hay ko?
        TipType.ReshowDelay = 1                     'thời gian chờ giữa 2 tooltip liên tiếp
        TipType.ShowAlways = True                   'Có hiện khi control ko active hay ko
        TipType.StripAmpersands = True
        TipType.ToolTipIcon = ToolTipIcon.None    'Thay đổi icon default=none
        TipType.ToolTipTitle = ""             'Thay đổi tiêu để khác với tên Pin

        TipType.UseAnimation = True
        TipType.UseFading = True
    End Sub

    ''' <summary>
    ''' Calling again for the same control replaces its earlier tip text.
    ''' </summary>
    Public Sub Set_ToolTip(ByRef Control As Control, ByVal Tile As String)
        TipType.SetToolTip(Control, Tile)
    End Sub


End Class
