' Reads filter and gain-scheduling settings from the device asynchronously and shows them in the
' form's controls. updateFilter starts each filter's reads before awaiting them, and holds the
' shared ready flag False until every entry of Filter has been filled. updateAdvancedOption also
' stores the filter control bits in the shared ctrlBits field.
Imports ComLib
Imports ComLib.Account
Imports GUI_TC1_ver_0_5.ModuleCrossThreads

Partial Public Class TuneVelocity
    Inherits Form
    Implements IActivate
#Region " v1 Instance Variables "
    Public Structure Gain_Set
        Public VelKp As Single
        Public VelKi As Single
    End Structure

    Private Enum FilterTypeList
        OFF
        LowPass
        Notch
    End Enum

#End Region
#Region " v2 Instance Variables "
    Public Structure Filter_Type
        Public Type As ComboBox
        Public Freq As TextBox
        Public Damping As TextBox
        Public Depth As TextBox
    End Structure

#End Region

    Private Async Sub updateFilter()
        ControlEnabled(tlpFilterDepth, IIf(Revisions.ControlLoop >= 5, True, False))
        ' ready stays False until the loop below has filled every filter.
        ready = False
        For i As Int32 = 0 To (Filter.Count - 1) Step 1
            ' Each filter's flag, frequency and damping entries sit &H300 apart, so filter 2's
            ' flag is FILTER0_FLAG + &H600.
            Dim FlagsTask = GetValueAsync(ODList.FILTER0_FLAG + (&H300S * i))
            Dim FreqTask = GetValueAsync(ODList.FILTER0_FREQ + (&H300S * i))
            Dim DampingTask = GetValueAsync(ODList.FILTER0_DAMPING + (&H300S * i))
            Dim DepthTask As Task(Of Object) = Nothing
            ' Depth entries are consecutive, one per filter, and exist only from control-loop
            ' revision 5.
            If Revisions.ControlLoop >= 5 Then DepthTask = GetValueAsync(ODList.FILTER0_DEPTH + i)


            Dim Flags As UShort = Await FlagsTask
            ' Flags 0, 1 and 2 select OFF, LowPass and Notch; any larger value shows as OFF.
            If Flags < 3 Then
                ComboBoxSelectedIndex(Filter(i).Type, Flags)
            Else
                ComboBoxSelectedIndex(Filter(i).Type, 0)
            End If

            ControlText(Filter(i).Freq, Await FreqTask)
            ControlText(Filter(i).Damping, Await DampingTask)

            If Revisions.ControlLoop >= 5 Then
                Dim Depth As Single = Await DepthTask
                ControlText(Filter(i).Depth, Depth)
                With Filter(i)
                    ' Depth can be edited only when the filter is a Notch.
                    ControlEnabled(.Depth, IIf(ComboBoxSelectedIndex(.Type) = TuneVelocity.FilterTypeList.Notch, True, False))
                End With


            End If

        Next i
        ready = True

    End Sub

    Private Async Sub updateAdvancedOption()
        Dim tGSFactor = GetValueAsync(ODList.GAIN_SCHEDULING_FACTOR)
        Dim tCtrlBits = GetValueAsync(ODList.CTRLBITS_FILTERS)

        ControlText(txtGSFactor, Await tGSFactor)

        ctrlBits = Await tCtrlBits
        ' The checkbox is set only when a gain-scheduling bit is on, so this never unchecks it.
        If (ctrlBits And (ControlBits.GAIN_SCHEDULING_UPPER Or ControlBits.GAIN_SCHEDULING_LOWER)) Then _
        CheckBoxChecked(chkUseGainScheduling, IIf(ctrlBits And (ControlBits.GAIN_SCHEDULING_UPPER Or ControlBits.GAIN_SCHEDULING_LOWER), True, False))

    End Sub


End Class
