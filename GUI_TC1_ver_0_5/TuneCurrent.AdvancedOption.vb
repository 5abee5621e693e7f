' Reads the advanced control-loop settings from the device and shows them on the form. The
' filter-coefficient, offset and control-bit reads all start at once before anything is awaited.
' The control-loop revision then picks the view: above 3, the dead-time magnitude and threshold
' panel is shown; otherwise, the compensation checkbox follows a control bit. The notch factor is
' read only from revision 4. The filter fields are filled last.
Imports ComLib

Partial Public Class TuneCurrent
    Inherits System.Windows.Forms.Form

    Private Async Sub updateAdvancedOption()
        ' Each read starts here without waiting, so the later awaits collect results that were
        ' fetched side by side.
        Dim taskCtrlBits As Task(Of Object) = GetValueAsync(ODList.dig_out_ctrl_bits)
        Dim taskIFdbLPFCoeff As Task(Of Object) = GetValueAsync(ODList.cfg_fctr_iamp1_lpf)
        Dim taskVDCLPFCoeff As Task(Of Object) = GetValueAsync(ODList.cfg_fctr_vdc_lpf)
        Dim taskVIn0LPFCoeff As Task(Of Object) = GetValueAsync(ODList.cfg_fctr_v1_lpf)
        Dim taskVIn0Offset As Task(Of Object) = GetValueAsync(ODList.cfg_offset_v1_lpf)
        Dim taskVIn1LPFCoeff As Task(Of Object) = GetValueAsync(ODList.cfg_fctr_v2_lpf)
        Dim taskVIn1Offset As Task(Of Object) = GetValueAsync(ODList.cfg_offset_v2_lpf)

        '----------------------------------------------
        ' Dead Time Compensation
        '----------------------------------------------
        If ModuleReadOnlyData.Revisions.ControlLoop > 3 Then
            '---read data
            Dim taskDeadTimeMag As Task(Of Object) = GetValueAsync(ODList.dig_out_dead_time_magni)
            ' Both dead-time reads are in flight before either is awaited.
            Dim taskDeadTimeThrld As Task(Of Object) = GetValueAsync(ODList.dig_out_dead_time_thrld)
            ControlVisible(tlpDeadTimeComp, True)
            ' The magnitude is shown scaled by 100 and rounded to one decimal, e.g. 0.1234 shows
            ' as 12.3.
            ControlText(txtDeadTimeMag, CType(Math.Round(100 * Await taskDeadTimeMag, 1), String))
            ControlText(txtDeadTimeThrld, CType(Await taskDeadTimeThrld, String))
            ' Val turns the shown text into a number, and any nonzero value ticks the box: "12.3"
            ' ticks it and "0" clears it.
            If Val(txtDeadTimeMag.Text) Then
                CheckBoxChecked(chkDTC, True)
            Else
                CheckBoxChecked(chkDTC, False)
            End If
            ControlEnabled(chkDTC, False) 'disable since dead time compensation is always enabled, the txtDeadTimeMag determines amount of compensation
        Else
            ' On older revisions, the box mirrors the dead-time enable bit and stays editable.
            ControlEnabled(chkDTC, True)
            '---read data
            ctrlBits = Await taskCtrlBits
            '---display data
            CheckBoxChecked(chkDTC, GetBit(ctrlBits, Lp_CtrlBits.DTCDEnable))
            ' Only the checkbox applies on these revisions.
            ControlVisible(tlpDeadTimeComp, False)
        End If

        '----------------------------------------------
        ' Notch Filter
        '----------------------------------------------
        If ModuleReadOnlyData.Revisions.ControlLoop >= 4 Then
            '   Notch Filter // NL Factor
            '---read data
            Dim taskNLfactor As Task(Of Object) = GetValueAsync(ODList.cfg_fctr_notch_filt)
            ControlText(txtNLfactor, CType(Await taskNLfactor, String))
            ControlEnabled(tlpNLfactor, True)
        Else
            ' The notch factor field stays greyed out below revision 4.
            ControlEnabled(tlpNLfactor, False)
        End If
        '----------------------------------------------
        ' Low-Pass Filters
        '----------------------------------------------
        ControlText(txtIFdbLPFCoeff, CType(Await taskIFdbLPFCoeff, String))
        ' These awaits only collect reads started at entry.
        ControlText(txtVDCLPFCoeff, CType(Await taskVDCLPFCoeff, String))
        ControlText(txtVIn0LPFCoeff, CType(Await taskVIn0LPFCoeff, String))
        ControlText(txtVIn0Offset, CType(Await taskVIn0Offset, String))
        ControlText(txtVIn1LPFCoeff, CType(Await taskVIn1LPFCoeff, String))
        ControlText(txtVIn1Offset, CType(Await taskVIn1Offset, String))

    End Sub

End Class
