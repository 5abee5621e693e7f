''' <summary>
''' A wizard dialog for defining a new motor and saving it as an entry in UserDefine.xml. The first
''' page collects name, motor type, currents, peak current time and pole pitch, and the second page
''' shows one feedback tab chosen by cbbFeedbackSelection. The shared field currentTlp points at the
''' table of text boxes on the visible page; page and combo handlers keep it current, and the Next
''' button validates it before moving on. Next on the last page calls saveXml, which writes the
''' file, tells SettingMotorData.DefineDone and closes the form. Live checks on individual boxes
''' come from the KeyDown and LostFocus routines passed to TextBoxBinder at load.
''' </summary>
Public Class SettingMotorData_DefineNewMotor
    Private currentTlp As TableLayoutPanel = Nothing
    Private Sub SettingMotorData_DefineNewMotor_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' The name box's handler is detached while Initialize sets its text to "", so the empty
        ' default is not painted red on opening; it is attached again right after.
        RemoveHandler txtMotorName.TextChanged, AddressOf txtMotorName_TextChanged
        cbbPeakUnit.SelectedIndex = 0
        cbbConUnit.SelectedIndex = 0
        cbbMotorType.SelectedIndex = 0
        cbbFeedbackSelection.SelectedIndex = 0
        ' Places the dialog at the screen position of the top-left corner of SettingMotorData's
        ' gbFeature group box.
        Me.Location = SettingMotorData.gbFeature.PointToScreen(New Point(0, 0))

        tcForm.Appearance = TabAppearance.Buttons
        tcForm.SizeMode = TabSizeMode.Fixed
        ' Button appearance with a fixed one-pixel item height leaves almost no tab header to
        ' click, so pages change only through btnNext, btnPrevious and the feedback combo.
        tcForm.ItemSize = New Size(0, 1)

        tcFbselection.Appearance = TabAppearance.Buttons
        tcFbselection.SizeMode = TabSizeMode.Fixed
        tcFbselection.ItemSize = New Size(0, 1)

        ' Must be set before Initialize, which walks this table's controls.
        currentTlp = tlpSetting1

        Initialize()
        AddHandler txtMotorName.TextChanged, AddressOf txtMotorName_TextChanged

        '---------------------------Binding Textboxes Handlers --------------------------------------
        '--------------------------------- User Define Form -----------------------------------------
        ' Binding for txtPeakCurrent (page 1)
        TextBoxBinder(txtPeakCurrent, Nothing, False, True, 0.1, 150, Nothing, "NaN", False)

        ' Binding for txtConCurrent (page 1)
        TextBoxBinder(txtConCurrent, Nothing, AddressOf txtConCurrent_KeyDown_LostFocus_, False)

        ' Binding for txtPeakCurrentTime
        TextBoxBinder(txtPeakCurrentTime, Nothing, False, False, 0, 3.4028234E+35F, Nothing, "NaN", False)

        ' Binding for txtPolePitch
        TextBoxBinder(txtPolePitch, AddressOf txtPolePitchKeyDown, AddressOf txtPolePitchLostFocus, False)

        ' Binding for txtABEncRes
        TextBoxBinder(txtABEncRes, Nothing, AddressOf txtABEncResLostFocus, False)

        'Binding for txtInterpolationFactor
        TextBoxBinder(txtInterpolationFactor, AddressOf txtInterpolationFactorKeyDown, False, False, 1, UInteger.MaxValue, Nothing, "NaN", False)

        'Binding for txtFundCycleCnt
        TextBoxBinder(txtFundCycleCnt, AddressOf txtFundCycleCntKeyDown, AddressOf txtFundCycleCntLostFocus, False)

        'Binding for txtBissSingleTurn
        TextBoxBinder(txtBissCSingleTurn, AddressOf txtBissSingleTurnKeyDown, False, False, 6, 31, Nothing, "NaN", False)

        'Binding for txtBissCMultiTurn
        TextBoxBinder(txtBissCMultiTurn, Nothing, False, False, CType(3267330UI, ComLib.ODList), Nothing, "NaN", False)
        '-------------------------------------------------------------------------------------------
    End Sub
    ''' <summary>
    ''' Returns to the first page, loads default texts and clears any red validation colour left on
    ''' the boxes of the current table.
    ''' </summary>
    Private Sub Initialize()
        tabControlSelectedIndexSet(tcForm, 0)
        ControlText(txtMotorName, "")
        ControlText(txtPeakCurrent, "0")
        ControlText(txtConCurrent, "0")
        ControlText(txtPolePitch, "0")
        ControlText(txtPeakCurrentTime, "1000")
        ControlText(btnNext, "Next")
        For Each ctrl In currentTlp.Controls
            If TypeOf ctrl Is TextBox Then
                Dim currentCtrl As TextBox = CType(ctrl, TextBox)
                currentCtrl.BackColor = SystemColors.Window
            End If
        Next
    End Sub
#Region "1. Combobox Selected"
    ''' <summary>
    ''' Index 0 is treated as a linear motor, so the pole pitch is in mm; any other index counts
    ''' pole pairs.
    ''' </summary>
    Private Sub cbbMotorType_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbbMotorType.SelectedIndexChanged
        Dim sel = CType(sender, ComboBox)
        If sel.SelectedIndex = 0 Then
            lblPolePitchUnit.Text = "mm"          'Linear Motor Case
        Else
            lblPolePitchUnit.Text = "pair"        'Rotary Motor Case
        End If
    End Sub

    ''' <summary>
    ''' Both unit combos share this handler and keep the same index; setting a combo to the index it
    ''' already has raises no further change event, so the mirroring stops after one round.
    ''' </summary>
    Private Sub cbbCurrentUnit_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbbPeakUnit.SelectedIndexChanged, cbbConUnit.SelectedIndexChanged
        Dim sel = CType(sender, ComboBox)
        cbbPeakUnit.SelectedIndex = sel.SelectedIndex
        cbbConUnit.SelectedIndex = sel.SelectedIndex

    End Sub

    ''' <summary>
    ''' Shows the matching feedback tab and points currentTlp at its table; index 3 clears it, so
    ''' btnNext skips validation for that choice.
    ''' </summary>
    Private Sub cbbFeedbackSelection_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbbFeedbackSelection.SelectedIndexChanged
        Dim sel = CType(sender, ComboBox)
        tabControlSelectedIndexSet(tcFbselection, sel.SelectedIndex)

        Select Case sel.SelectedIndex
            Case 0
                currentTlp = tlpIncremental
            Case 1
                currentTlp = tlpSinCos
            Case 2
                currentTlp = tlpBissC
            Case 3
                currentTlp = Nothing            'Tamagawa case
        End Select

    End Sub
#End Region

#Region "2. The Main Button Clicked"
    ''' <summary>
    ''' Validates the current page, then either advances one page or, when already on the last page,
    ''' saves and closes.
    ''' </summary>
    Private Sub btnNext_Click(sender As System.Object, e As System.EventArgs) Handles btnNext.Click
        If Not IsNothing(currentTlp) Then
            Dim startFromTyping As Boolean = False
            For Each cont In currentTlp.Controls
                If TypeOf cont Is TextBox Then
                    Dim currentCtrl As TextBox = CType(cont, TextBox)
                    ' A box fails if empty, or, except for the motor name, if its text is not
                    ' numeric or is exactly "0"; text such as "0.0" still passes this check.
                    If currentCtrl.Text = "" OrElse (currentCtrl.Name <> "txtMotorName" AndAlso (Not IsNumeric(currentCtrl.Text) OrElse currentCtrl.Text = "0")) Then
                        startFromTyping = True
                        currentCtrl.BackColor = Color.Red
                    End If
                End If
            Next

            If startFromTyping Then
                ShowWarning(Me, "Please fill in all textboxes correctly.", True, "Warning")
                Exit Sub
            End If
        End If

        ' Example: with two pages, on index 1 the test 1 + 1 > 1 is true and saveXml runs; on
        ' index 0 it is false and the wizard moves to page 1.
        If tabControlSelectedIndex(tcForm) + 1 > tcForm.TabCount - 1 Then
            saveXml()
        Else
            tabControlSelectedIndexSet(tcForm, tabControlSelectedIndex(tcForm) + 1)
            btnPrevious.Enabled = True
        End If

        ' Checked after advancing, so the caption turns to "Finish" as soon as the last page is
        ' shown.
        If tabControlSelectedIndex(tcForm) + 1 > tcForm.TabCount - 1 Then ControlText(btnNext, "Finish")
    End Sub

    ''' <summary>
    ''' Nothing checks the lower bound here; the button is disabled on reaching page 0, which keeps
    ''' it from going below that.
    ''' </summary>
    Private Sub btnPrevious_Click(sender As System.Object, e As System.EventArgs) Handles btnPrevious.Click
        tabControlSelectedIndexSet(tcForm, tabControlSelectedIndex(tcForm) - 1)
        If tabControlSelectedIndex(tcForm) = 0 Then btnPrevious.Enabled = False
        ControlText(btnNext, "Next")
    End Sub
#End Region

#Region "3. Changing Events On TabControl"
    ''' <summary>
    ''' Keeps currentTlp in step with the visible page and, on the feedback page, sets every
    ''' resolution unit label from the motor type chosen on page 1.
    ''' </summary>
    Private Sub tcForm_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles tcForm.SelectedIndexChanged
        Dim sel = CType(sender, TabControl)
        If tabControlSelectedIndex(sel) = 0 Then
            currentTlp = tlpSetting1

        Else
            If cbbMotorType.SelectedIndex = 0 Then
                ControlText(lblABEncResUnit, "counts per meter")
                ControlText(lblSinCosEncResUnit, "counts per meter")
                ControlText(lblBissCEncResUnit, "counts per meter")

            Else
                ControlText(lblABEncResUnit, "counts per revolution")
                ControlText(lblSinCosEncResUnit, "counts per revolution")
                ControlText(lblBissCEncResUnit, "counts per revolution")
            End If

            Select Case cbbFeedbackSelection.SelectedIndex
                Case 0
                    currentTlp = tlpIncremental
                Case 1
                    currentTlp = tlpSinCos
                Case 2
                    currentTlp = tlpBissC
                Case 3
                    currentTlp = Nothing            'Tamagawa case
            End Select
        End If

    End Sub
#End Region

#Region "4. XML Document Write"
    ''' <summary>
    ''' One parameter to be written: value holds either text or a combo index and is turned into
    ''' text when written to the Value element.
    ''' </summary>
    Public Structure InfoGroup
        Dim name As String
        Dim value As Object
        Dim unit As String
    End Structure

    ''' <summary>
    ''' Collects all parameters into InfoList, builds a ListElement node holding a Name element and
    ''' one Parame element per entry, then appends it to the existing file or to a new MotorData
    ''' root.
    ''' </summary>
    Private Sub saveXml()
        '---------------------Preset ------------------------------
        Dim MStype As Xml.XmlElement
        Dim Param As Xml.XmlElement

        Dim InfoList = New List(Of InfoGroup)
        'Get information from the 1st tabpage
        InfoList.Add(New InfoGroup With {.name = "MotorName", .value = txtMotorName.Text, .unit = ""})
        InfoList.Add(New InfoGroup With {.name = "MotorType", .value = cbbMotorType.SelectedIndex, .unit = ""})
        InfoList.Add(New InfoGroup With {.name = "FeedbackSelection", .value = cbbFeedbackSelection.SelectedIndex, .unit = ""})

        'Get information of the 2nd page (Feedback selection)
        Select Case cbbFeedbackSelection.SelectedIndex
            Case 0
                InfoList.Add(New InfoGroup With {.name = "PhaseFindMode", .value = 0, .unit = ""})
                InfoList.Add(New InfoGroup With {.name = "EncoderResolution", .value = txtABEncRes.Text, .unit = lblABEncResUnit.Text})
            Case 1
                InfoList.Add(New InfoGroup With {.name = "PhaseFindMode", .value = 0, .unit = ""})
                InfoList.Add(New InfoGroup With {.name = "InterpolationFactor", .value = txtInterpolationFactor.Text, .unit = ""})
                InfoList.Add(New InfoGroup With {.name = "FundementalCycleCnt", .value = txtFundCycleCnt.Text, .unit = ""})
                ' For sin/cos, the stored resolution is the product shown in
                ' lblSinCosEncResResult, not a typed value.
                InfoList.Add(New InfoGroup With {.name = "EncoderResolution", .value = lblSinCosEncResResult.Text, .unit = lblSinCosEncResUnit.Text})
            Case 2
                InfoList.Add(New InfoGroup With {.name = "PhaseFindMode", .value = 0, .unit = ""})
                InfoList.Add(New InfoGroup With {.name = "BissSTBitLen", .value = txtBissCSingleTurn.Text, .unit = ""})
                InfoList.Add(New InfoGroup With {.name = "BissMTBitLen", .value = txtBissCMultiTurn.Text, .unit = ""})
                InfoList.Add(New InfoGroup With {.name = "EncoderResolution", .value = lblBissCEncResResult.Text, .unit = lblBissCEncResUnit.Text})
            Case 3
                ' This choice records only the phase-find mode, with no encoder fields.
                InfoList.Add(New InfoGroup With {.name = "PhaseFindMode", .value = 2, .unit = ""})
        End Select
        'Get information of tab contains user define
        InfoList.Add(New InfoGroup With {.name = "PolePitch", .value = txtPolePitch.Text, .unit = lblPolePitchUnit.Text})
        ' The current units are written as the combo's selected item text; both combos always
        ' share the same index.
        InfoList.Add(New InfoGroup With {.name = "PeakCurrent", .value = txtPeakCurrent.Text, .unit = cbbPeakUnit.SelectedItem.ToString})
        InfoList.Add(New InfoGroup With {.name = "ConCurrent", .value = txtConCurrent.Text, .unit = cbbConUnit.SelectedItem.ToString})
        InfoList.Add(New InfoGroup With {.name = "MotorPeakCurrentTime", .value = txtPeakCurrentTime.Text, .unit = lblPeakCurrentTimeUnit.Text})

        Dim myXml As New Xml.XmlDocument
        Dim mainNode = myXml.CreateElement("MotorData")
        Dim node = myXml.CreateElement("ListElement")            'Node as User Define

        Dim nmName = myXml.CreateElement("Name")                 'Name of User Define
        nmName.InnerText = txtMotorName.Text
        node.AppendChild(nmName)

        For i = 0 To InfoList.Count - 1
            MStype = myXml.CreateElement("Parame")
            Param = myXml.CreateElement("Name")
            Param.InnerText = InfoList.Item(i).name     'For the first variables
            MStype.AppendChild(Param)

            Param = myXml.CreateElement("Value")
            Param.InnerText = InfoList.Item(i).value    'For the first variables
            MStype.AppendChild(Param)

            ' Entries with an empty unit get no unit element at all.
            If InfoList.Item(i).unit <> "" Then              'If the variable has unit
                Param = myXml.CreateElement("unit")
                Param.InnerText = InfoList.Item(i).unit
                MStype.AppendChild(Param)
            End If

            node.AppendChild(MStype)
        Next

        If IO.File.Exists(AppFolder & "UserDefine.xml") Then
            myXml.Load(AppFolder & "UserDefine.xml")
            ' The new node goes under the document's first child node; in a file this method
            ' created, that is the MotorData root.
            Dim parentNode = myXml.ChildNodes(0)
            parentNode.AppendChild(node)
        Else
            mainNode.AppendChild(node)
            myXml.AppendChild(mainNode)
        End If

        myXml.Save(AppFolder & "UserDefine.xml")
        ' DefineDone runs only after the file is saved.
        SettingMotorData.DefineDone()
        Me.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Gives live feedback on the name: red while empty, normal window colour otherwise.
    ''' </summary>
    Private Sub txtMotorName_TextChanged(sender As System.Object, e As System.EventArgs)
        If txtMotorName.Text = "" Then

            txtMotorName.BackColor = Color.Red
        Else
            txtMotorName.BackColor = SystemColors.Window
        End If
    End Sub


    Private Sub txtConCurrent_KeyDown_LostFocus_()
        ' The text is compared with the number 0, so the peak current must be entered first;
        ' otherwise the continuous current is reset to 0 with a warning.
        If txtPeakCurrent.Text > 0 Then
            ' The typed peak current is passed as the upper value, so the continuous current is
            ' bounded between 0.1 and the peak current.
            TextBoxLimiter(txtConCurrent, False, True, 0.1, txtPeakCurrent.Text)

        Else
            ControlText(txtConCurrent, 0)
            ShowWarning(Me, "Please fill in peak current first.", True, "Warning")
        End If
    End Sub

    Private Sub txtPolePitchKeyDown()
        ' Val reads the leading number and Math.Round keeps two decimals, e.g. "3.14159" becomes
        ' 3.14; text with no leading digits becomes 0.
        Dim updateTxt As String = Math.Round(Val(txtPolePitch.Text), 2)
        ControlText(txtPolePitch, updateTxt)
    End Sub

    Private Sub txtPolePitchLostFocus()
        ' The allowed range depends on motor type: 1 to 100000 for linear (index 0), 1 to 100 for
        ' rotary.
        If cbbMotorType.SelectedIndex = 0 Then
            'Linear Motor
            TextBoxLimiter(txtPolePitch, False, True, 1, 100000)
        Else
            'Rotary Motor    
            TextBoxLimiter(txtPolePitch, False, False, 1, 100)
        End If
    End Sub

    Private Sub txtABEncResLostFocus()
        ' When Revisions.ControlFunction is above 5, the lower bound is 5000 and the fourth
        ' argument differs between rotary and linear; otherwise a lower bound of 0.001 is used for
        ' both.
        If Revisions.ControlFunction > 5 Then
            If cbbMotorType.SelectedIndex = 1 Then
                'Rotary
                TextBoxLimiter(txtABEncRes, False, False, 5000, UInteger.MaxValue)
            Else
                'Linear
                TextBoxLimiter(txtABEncRes, False, True, 5000, UInteger.MaxValue)
            End If
        Else
            TextBoxLimiter(txtABEncRes, False, True, 0.001, UInteger.MaxValue)
        End If
    End Sub

#Region "KeyDown + LostFocus Functions"
    Private Sub txtInterpolationFactorKeyDown()
        Dim interFactor As UInteger = Convert.ToUInt32(txtInterpolationFactor.Text)
        ' The sin/cos resolution result is refreshed only when Revisions.EncoderFeedback is above
        ' 4.
        If Revisions.EncoderFeedback > 4 Then
            Dim fundTemp As UInteger = Convert.ToUInt32(txtFundCycleCnt.Text)
            ' Resolution is the interpolation factor times the fundamental cycle count, e.g. 1024
            ' × 2 = 2048. The product is a ULong, so any two UInteger inputs fit.
            Dim encRes = CULng(interFactor) * fundTemp
            ControlText(lblSinCosEncResResult, encRes)
        End If
    End Sub

    ''' <summary>
    ''' Mirrors txtInterpolationFactorKeyDown so the product updates from whichever factor was
    ''' edited, e.g. a count of 512 with factor 4 shows 2048.
    ''' </summary>
    Private Sub txtFundCycleCntKeyDown()
        If Revisions.EncoderFeedback > 4 Then
            Dim interFactorTemp As UInteger = Convert.ToUInt32(txtInterpolationFactor.Text)
            Dim fundTemp As UInteger = Convert.ToUInt32(txtFundCycleCnt.Text)
            Dim encRes = CULng(interFactorTemp) * fundTemp
            ControlText(lblSinCosEncResResult, encRes)
        End If
    End Sub

    Private Sub txtFundCycleCntLostFocus()
        ' The cycle count is kept between 1 and Integer.MaxValue.
        TextBoxLimiter(txtFundCycleCnt, False, False, 1, Integer.MaxValue)
    End Sub

    Private Sub txtBissSingleTurnKeyDown()
        ' The BiSS-C resolution is 2 raised to the single-turn bit count, e.g. 17 bits gives
        ' 131072; with the 6 to 31 range given at binding, the result runs from 64 to 2147483648.
        ControlText(lblBissCEncResResult, Math.Pow(2, Convert.ToInt64(txtBissCSingleTurn.Text)))
    End Sub
#End Region

End Class
