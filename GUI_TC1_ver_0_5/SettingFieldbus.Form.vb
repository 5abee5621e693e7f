' A settings form that reads and writes fieldbus parameters through agent and builds four receive
' and four transmit PDOMapping objects from the designer's text boxes, combo boxes and apply
' buttons. On load it creates those mappings and binds validation to their index and sub-index
' boxes. Activation while agent is connected clears pending requests, subscribes the form to
' agent's NewData, WriteOK, ErrorMessage and NewSegment events and to HeartBeat, then reads the
' values for the selected tab; deactivation removes the same handlers. Replies come back through
' agent_NewData into the controls, and results of PDO mapping writes set FieldbusWriteEvent. The
' EDS download runs on a background task that asks for segments one at a time and waits on
' saveEvent until agent_NewSegment sees the last one or Deactivate releases it.
Partial Public Class SettingFieldbus
    Inherits Form
    Implements IActivate

#Region "Activate/ Deactivate"

    ''' <summary>
    ''' Lets outside code run the same logic as the form's Activated event, passing Me as sender and
    ''' Nothing as the event args.
    ''' </summary>
    Public Sub ReActivate() Implements IActivate.ReActivate
        SettingFieldbus_Activated(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Runs the Deactivate logic directly, so handlers are detached and any EDS download wait is
    ''' released.
    ''' </summary>
    Public Sub DeActivate() Implements IActivate.DeActivate
        SettingFieldbus_Deactivate(Me, Nothing)
    End Sub

#End Region

#Region "Initialize"
    Public Sub Initialize() Implements IActivate.Initialize
    End Sub

    ''' <summary>
    ''' Sets the baud combo box to owner-draw so that cbbPersistentBaudCode_DrawItem paints every
    ''' item, centred.
    ''' </summary>
    Private Sub SettingFieldbus_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Initialize
        cbbPersistentBaudCode.DrawMode = DrawMode.OwnerDrawFixed

        ' A rate's position in this array is the code exchanged with the device: choosing "500000"
        ' writes 2, and a read value of 2 selects "500000". Position 5 holds "reserved".
        PersistentBaudCode = New String() {"1000000", "800000", "500000", "250000", "125000", "reserved", _
                                          "50000", "20000", "10000"}

        TextBoxBinder(txtPersistentNodeID, AddressOf Save, False, False, 1, 127, Nothing, "NaN", False)
        '-------------------------- Pdo Mapping -------------------------'
        Dim rxApplyButtons() As Button = New Button() {btnApply1600, btnApply1601, btnApply1602, btnApply1603}
        Dim txApplyButtons() As Button = New Button() {btnApply1A00, btnApply1A01, btnApply1A02, btnApply1A03}

        ' ReDim with upper bound 3 gives four elements, indices 0 to 3, one per apply button in
        ' each button array.
        ReDim RxPDO(3)
        ReDim TxPDO(3)

        ' The integers become the strings "0", "8", "16" and "32". The same list object is handed
        ' to all eight PDOMapping instances.
        bitLengthData.AddRange(New String() {0, 8, 16, 32})

        For index As Integer = 0 To 3 'RxPdo
            ' The first argument grows by &H100 per buffer: index 2 gives &H160000 + &H200 =
            ' &H160200 for receive and &H1A0200 for transmit.
            RxPDO(index) = New PDOMapping(&H160000L + (&H100 * index), rxApplyButtons(index), bitLengthData)
            TxPDO(index) = New PDOMapping(&H1A0000L + (&H100 * index), txApplyButtons(index), bitLengthData)
        Next

        '-------------------------'
        'RxPDO(0)
        '-------------------------'
        'Sub0 
        RxPDO(0).SetTextbox(0, txtRx_Buf0_Sub0_0, txtRx_Buf0_Sub0_1, cbbRx_Buf0_Sub0_2)
        'Sub1                     
        RxPDO(0).SetTextbox(1, txtRx_Buf0_Sub1_0, txtRx_Buf0_Sub1_1, cbbRx_Buf0_Sub1_2)
        'Sub2                     
        RxPDO(0).SetTextbox(2, txtRx_Buf0_Sub2_0, txtRx_Buf0_Sub2_1, cbbRx_Buf0_Sub2_2)
        'Sub3                     
        RxPDO(0).SetTextbox(3, txtRx_Buf0_Sub3_0, txtRx_Buf0_Sub3_1, cbbRx_Buf0_Sub3_2)

        '-------------------------'
        'RxPDO(1)
        '-------------------------'
        'Sub0                      
        RxPDO(1).SetTextbox(0, txtRx_Buf1_Sub0_0, txtRx_Buf1_Sub0_1, cbbRx_Buf1_Sub0_2)
        'Sub1                     
        RxPDO(1).SetTextbox(1, txtRx_Buf1_Sub1_0, txtRx_Buf1_Sub1_1, cbbRx_Buf1_Sub1_2)
        'Sub2                     
        RxPDO(1).SetTextbox(2, txtRx_Buf1_Sub2_0, txtRx_Buf1_Sub2_1, cbbRx_Buf1_Sub2_2)
        'Sub3                     
        RxPDO(1).SetTextbox(3, txtRx_Buf1_Sub3_0, txtRx_Buf1_Sub3_1, cbbRx_Buf1_Sub3_2)

        '-------------------------'
        'RxPDO(2)
        '-------------------------'
        'Sub0                     
        RxPDO(2).SetTextbox(0, txtRx_Buf2_Sub0_0, txtRx_Buf2_Sub0_1, cbbRx_Buf2_Sub0_2)
        'Sub1                     
        RxPDO(2).SetTextbox(1, txtRx_Buf2_Sub1_0, txtRx_Buf2_Sub1_1, cbbRx_Buf2_Sub1_2)
        'Sub2                     
        RxPDO(2).SetTextbox(2, txtRx_Buf2_Sub2_0, txtRx_Buf2_Sub2_1, cbbRx_Buf2_Sub2_2)
        'Sub3                     
        RxPDO(2).SetTextbox(3, txtRx_Buf2_Sub3_0, txtRx_Buf2_Sub3_1, cbbRx_Buf2_Sub3_2)

        '-------------------------'
        'RxPDO(3)
        '-------------------------'
        'Sub0                     
        RxPDO(3).SetTextbox(0, txtRx_Buf3_Sub0_0, txtRx_Buf3_Sub0_1, cbbRx_Buf3_Sub0_2)
        'Sub1                     
        RxPDO(3).SetTextbox(1, txtRx_Buf3_Sub1_0, txtRx_Buf3_Sub1_1, cbbRx_Buf3_Sub1_2)
        'Sub2                     
        RxPDO(3).SetTextbox(2, txtRx_Buf3_Sub2_0, txtRx_Buf3_Sub2_1, cbbRx_Buf3_Sub2_2)
        'Sub3                     
        RxPDO(3).SetTextbox(3, txtRx_Buf3_Sub3_0, txtRx_Buf3_Sub3_1, cbbRx_Buf3_Sub3_2)

        '-------------------------'
        'TxPDO(0)
        '-------------------------'
        'Sub0                    
        TxPDO(0).SetTextbox(0, txtTx_Buf0_Sub0_0, txtTx_Buf0_Sub0_1, cbbTx_Buf0_Sub0_2)
        'Sub1                     
        TxPDO(0).SetTextbox(1, txtTx_Buf0_Sub1_0, txtTx_Buf0_Sub1_1, cbbTx_Buf0_Sub1_2)
        'Sub2                     
        TxPDO(0).SetTextbox(2, txtTx_Buf0_Sub2_0, txtTx_Buf0_Sub2_1, cbbTx_Buf0_Sub2_2)
        'Sub3                     
        TxPDO(0).SetTextbox(3, txtTx_Buf0_Sub3_0, txtTx_Buf0_Sub3_1, cbbTx_Buf0_Sub3_2)

        '-------------------------'
        'TxPDO(1)
        '-------------------------'
        'Sub0                  
        TxPDO(1).SetTextbox(0, txtTx_Buf1_Sub0_0, txtTx_Buf1_Sub0_1, cbbTx_Buf1_Sub0_2)
        'Sub1                     
        TxPDO(1).SetTextbox(1, txtTx_Buf1_Sub1_0, txtTx_Buf1_Sub1_1, cbbTx_Buf1_Sub1_2)
        'Sub2                     
        TxPDO(1).SetTextbox(2, txtTx_Buf1_Sub2_0, txtTx_Buf1_Sub2_1, cbbTx_Buf1_Sub2_2)
        'Sub3                      
        TxPDO(1).SetTextbox(3, txtTx_Buf1_Sub3_0, txtTx_Buf1_Sub3_1, cbbTx_Buf1_Sub3_2)

        '-------------------------'
        'TxPDO(2)
        '-------------------------'
        'Sub0                       
        TxPDO(2).SetTextbox(0, txtTx_Buf2_Sub0_0, txtTx_Buf2_Sub0_1, cbbTx_Buf2_Sub0_2)
        'Sub1                    
        TxPDO(2).SetTextbox(1, txtTx_Buf2_Sub1_0, txtTx_Buf2_Sub1_1, cbbTx_Buf2_Sub1_2)
        'Sub2                     
        TxPDO(2).SetTextbox(2, txtTx_Buf2_Sub2_0, txtTx_Buf2_Sub2_1, cbbTx_Buf2_Sub2_2)
        'Sub3                      
        TxPDO(2).SetTextbox(3, txtTx_Buf2_Sub3_0, txtTx_Buf2_Sub3_1, cbbTx_Buf2_Sub3_2)

        '-------------------------'
        'TxPDO(3)
        '-------------------------'
        'Sub0                     
        TxPDO(3).SetTextbox(0, txtTx_Buf3_Sub0_0, txtTx_Buf3_Sub0_1, cbbTx_Buf3_Sub0_2)
        'Sub1                    
        TxPDO(3).SetTextbox(1, txtTx_Buf3_Sub1_0, txtTx_Buf3_Sub1_1, cbbTx_Buf3_Sub1_2)
        'Sub2                      
        TxPDO(3).SetTextbox(2, txtTx_Buf3_Sub2_0, txtTx_Buf3_Sub2_1, cbbTx_Buf3_Sub2_2)
        'Sub3                     
        TxPDO(3).SetTextbox(3, txtTx_Buf3_Sub3_0, txtTx_Buf3_Sub3_1, cbbTx_Buf3_Sub3_2)


        ' Wires each receive mapping's apply button and the validation of its four sub-items.
        For index1 As Integer = 0 To RxPDO.Length - 1
            ' The loop index is copied into a local so that each lambda captures its own value
            ' rather than the shared loop variable, which would hold its final value by the time a
            ' click happens.
            Dim i1 As Integer = index1
            ' The click handler passes the buffer number i1, not the button, on to
            ' btnApplyWaitingThread_Click.
            AddHandler RxPDO(index1).applyButton.Click, Sub(s As Object, p As EventArgs) Sleep100BeforeCall(AddressOf btnApplyWaitingThread_Click, i1)

            For index2 As Integer = 0 To 3
                Dim i2 As Integer = index2
                ' The pattern needs a "0x" or "0X" prefix followed by hex digits, so "0x1A" passes
                ' but "1A" or a bare "0x" does not. 0 and &HFFFF are passed as the bounds. On
                ' change, waitForEndOfUpdate runs for this exact sub-item and is wrapped in
                ' DeleteSpaceBeforeCall.
                TextBoxBinderPatternAndCompare(RxPDO(index1).subItem(index2).txtIdx, Sub(state As Object) DeleteSpaceBeforeCall(waitForEndOfUpdate(RxPDO(i1).subItem(i2))), "^0[xX]{1}[0-9a-fA-F]{1}[0-9a-fA-F]*$\b", (16).ToString, 0, &HFFFFUS, False)

                ' The sub-index uses the same hex pattern, with 255 passed as its upper bound.
                TextBoxBinderPatternAndCompare(RxPDO(index1).subItem(index2).txtSubIdx, Sub()
                                                                                        End Sub, "^0[xX]{1}[0-9a-fA-F]{1}[0-9a-fA-F]*$\b", (16).ToString, 0, 255.0, False)

                AddHandler RxPDO(index1).subItem(index2).cbbBitLength.SelectionChangeCommitted, _
                    Sub(s As Object, p As EventArgs)
                    End Sub
            Next
        Next

        ' Mirrors the receive loop for the four transmit mappings, with its own copies i1 and i2
        ' for the lambdas.
        For index1 As Integer = 0 To TxPDO.Length - 1
            Dim i1 As Integer = index1
            AddHandler TxPDO(index1).applyButton.Click, Sub(s As Object, p As EventArgs) Sleep100BeforeCall(AddressOf btnApplyWaitingThread_Click, i1)

            For index2 As Integer = 0 To 3
                Dim i2 As Integer = index2
                TextBoxBinderPatternAndCompare(TxPDO(index1).subItem(index2).txtIdx, Sub(state As Object) DeleteSpaceBeforeCall(waitForEndOfUpdate(TxPDO(i1).subItem(i2))), "^0[xX]{1}[0-9a-fA-F]{1}[0-9a-fA-F]*$\b", (16).ToString, 0, &HFFFFUS, False)

                TextBoxBinderPatternAndCompare(TxPDO(index1).subItem(index2).txtSubIdx, Sub()
                                                                                        End Sub, "^0[xX]{1}[0-9a-fA-F]{1}[0-9a-fA-F]*$\b", (16).ToString, 0, 255.0, False)

                AddHandler TxPDO(index1).subItem(index2).cbbBitLength.SelectionChangeCommitted, _
                    Sub(s As Object, p As EventArgs)
                    End Sub
            Next
        Next


        'hide the tab control header
        tcHideTitle(tcFieldbus)

    End Sub
#End Region

#Region "Activate, Deactivate"
    ''' <summary>
    ''' When agent is not connected, the handler leaves no subscriptions. Unless firstLoad is set,
    ''' it first clips the tab control to the CAN page and selects tab 0.
    ''' </summary>
    Private Sub SettingFieldbus_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Activated
        If Not agent.IsConnected Then
            If Not Me.firstLoad Then
                ' Giving the tab control a Region equal to tpCAN's bounds clips its drawing and
                ' input to that rectangle.
                Me.tcFieldbus.Region = New Region(Me.tpCAN.Bounds)
                tabControlSelectedIndexSet(Me.tcFieldbus, 0)
            End If
            Exit Sub
        End If

        ' Stale requests and replies are cleared before the handlers are attached again.
        ModuleDataReader.clearRequestAndReceive()

        '------ Add handle ------'
        RemoveHandler agent.NewSegment, AddressOf agent_NewSegment
        ' Each handler is removed before it is added, so repeated activation leaves one
        ' subscription per event. Removing a handler that is not attached has no effect.
        RemoveHandler HeartBeat, AddressOf HeartBeatHandler
        RemoveHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
        RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
        RemoveHandler agent.NewData, AddressOf agent_NewData

        ' NewData, WriteOK and ErrorMessage are attached before tcFieldbus_SelectedIndexChanged
        ' issues its reads, so their replies are caught. HeartBeat and NewSegment are attached
        ' only after those reads.
        AddHandler agent.NewData, AddressOf agent_NewData
        AddHandler agent.WriteOK, AddressOf agent_WriteOK
        AddHandler agent.ErrorMessage, AddressOf agent_ErrorMessage

        ' ------------------------ '
        tcFieldbus_SelectedIndexChanged(tcFieldbus, Nothing)

        '--- handle readWrite data ---'
        AddHandler HeartBeat, AddressOf HeartBeatHandler
        AddHandler agent.NewSegment, AddressOf agent_NewSegment
    End Sub
    ' --------------- '
    Private Sub SettingFieldbus_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles MyBase.Deactivate
        ' Setting saveEvent releases an EDS task blocked in WaitOne. Clearing isSaving makes
        ' agent_NewSegment ignore any segments that still arrive, so that task writes only the
        ' text gathered so far.
        saveEvent.Set()
        isSaving = False

        RemoveHandler agent.NewSegment, AddressOf agent_NewSegment
        RemoveHandler HeartBeat, AddressOf HeartBeatHandler
        RemoveHandler agent.ErrorMessage, AddressOf agent_ErrorMessage
        RemoveHandler agent.WriteOK, AddressOf agent_WriteOK
        RemoveHandler agent.NewData, AddressOf agent_NewData
    End Sub

#End Region

#Region "Event : "
    ''' <summary>
    ''' Writes the position of the chosen rate in PersistentBaudCode as the baud code. If no entry
    ''' matches, nothing is written.
    ''' </summary>
    Private Sub cbbPersistentBaudCode_SelectionChangeCommitted(ByVal sender As Object, _
                                                               ByVal e As System.EventArgs) _
                                                               Handles cbbPersistentBaudCode.SelectionChangeCommitted
        Dim cbb As ComboBox = sender

        For i As Integer = 0 To PersistentBaudCode.Length - 1
            ' The selected item is compared to each string in order, and the first match decides
            ' the code.
            If cbb.SelectedItem = PersistentBaudCode(i) Then
                agent.Write(ComLib.ODList.fieldbus_PersistentBaudCode, i, False)
                Exit For
            End If
        Next
    End Sub
    Private Sub cbbPersistentBaudCode_DrawItem(ByVal sender As Object, _
                                           ByVal e As System.Windows.Forms.DrawItemEventArgs) _
                                           Handles cbbPersistentBaudCode.DrawItem

        ' An index of -1 means there is no item to draw, so only the background is painted.
        If e.Index = -1 Then
            e.DrawBackground()
            Exit Sub
        End If

        Dim lineHeight As Single = cbbPersistentBaudCode.Font.Height
        Dim sf As New StringFormat
        sf.LineAlignment = StringAlignment.Center
        sf.Alignment = StringAlignment.Center

        Dim sItem As String = cbbPersistentBaudCode.Items(e.Index).ToString

        e.DrawBackground()
        Dim myBrush As Brush = SystemBrushes.WindowText
        ' The mask isolates the Selected bit. Selected items get the highlight fill and highlight
        ' text brush, while all others keep the default background with WindowText.
        Select Case e.State And DrawItemState.Selected
            Case DrawItemState.Selected

                e.Graphics.FillRectangle(SystemBrushes.Highlight, e.Bounds)
                myBrush = SystemBrushes.HighlightText
            Case Else

        End Select

        ' sf centres the text both horizontally and vertically within the item's bounds.
        e.Graphics.DrawString(sItem, cbbPersistentBaudCode.Font, myBrush, _
                              e.Bounds, sf)

    End Sub
#End Region

#Region "EDS - Tab Page"

    Private Sub btnDownloadEDS_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDownloadEDS.Click
        'SAVE THE EDS FILE
        ' Configure the save file dialog box.
        Dim dlg As New SaveFileDialog()
        dlg.Filter = "eds files (*.eds)|*.eds"
        dlg.FileName = "TC1_drive.eds"
        ' Show the dialog.
        dlg.RestoreDirectory = True
        ' ShowDialog blocks until the user closes the dialog, and only OK leads to a download.
        Dim result As DialogResult = dlg.ShowDialog()
        ' Retrieve the file name.

        If result = Windows.Forms.DialogResult.OK Then   'check if user pressed "Save"
            ShowWaiting(Me)
            ' The work runs off the UI thread, so WaitOne on saveEvent does not freeze the form.
            ' dlg is captured for its FileName.
            Task.Factory.StartNew(Sub()
                                      ' agent_NewSegment appends each segment of the EDS object, asks for
                                      ' the next one and sets saveEvent after the last; Deactivate sets it too.
                                      edsStr.Clear()
                                      ' saveEvent is reset before isSaving is set and the first
                                      ' segment is requested, so a Set left over from an earlier
                                      ' run cannot release WaitOne early.
                                      saveEvent.Reset()
                                      isSaving = True
                                      agent.ReadSegment(ComLib.ODList.fieldbus_EDS_Segment)
                                      saveEvent.WaitOne()
                                      ' Runs after either the last segment or Deactivate set
                                      ' saveEvent. In the second case the text written is partial.
                                      IO.File.WriteAllText(dlg.FileName, edsStr.ToString)
                                      CloseWaiting(Me)
                                  End Sub)
        End If
    End Sub

#End Region

#Region "Fieldbus"
    Private Sub btnSaveNodeID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveNodeID.Click
        ' A fixed constant is written to this entry, not the node ID shown in the text box.
        agent.Write(ComLib.ODList.fieldbus_CurrentASCIINodeID, &H65766173, False) 'save the Fieldbus NodeID
    End Sub

    Private Sub btnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRefresh.Click

        ' Each Read only sends a request. Values arrive later through agent_NewData, which fills
        ' the matching control.
        agent.Read(ComLib.ODList.fieldbus_ActiveNodeID)
        agent.Read(ComLib.ODList.fieldbus_PendingNodeID)
        agent.Read(ComLib.ODList.fieldbus_PersistentNodeID)
        agent.Read(ComLib.ODList.fieldbus_ActiveBaudCode)
        agent.Read(ComLib.ODList.fieldbus_PendingBaudCode)
        agent.Read(ComLib.ODList.fieldbus_PersistentBaudCode)

        ' The four SDORx replies are shown in labels lbl101801 to lbl101804, in that order.
        agent.Read(ComLib.ODList.fieldbus_SDORx_ObjectIdx0)
        agent.Read(ComLib.ODList.fieldbus_SDORx_ObjectIdx1)
        agent.Read(ComLib.ODList.fieldbus_SDORx_ObjectIdx2)
        agent.Read(ComLib.ODList.fieldbus_SDORx_ObjectIdx3)


    End Sub

#Region "TabControls Handler : "
    Private Sub tcFieldbus_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tcFieldbus.SelectedIndexChanged

        ' Without a connection, switching tabs sends nothing.
        If Not agent.IsConnected Then Exit Sub
        Dim tc As TabControl = sender
        Dim valueRef As Object = tc
        Dim obj As Integer
        obj = tabControlSelectedIndex(valueRef)
        tc = valueRef
        ' Tab 0 refreshes the CAN values and tab 1 calls UpdateEtherCAT. Any other index does
        ' nothing.
        Select Case obj
            Case 0

                btnRefresh_Click(Me.btnRefresh, Nothing)

            Case 1
                UpdateEtherCAT()
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' The SelectedIndexChanged handler is detached while tab 0 is forced, so the forced selection
    ''' issues no reads. It is attached again afterwards, and firstLoad is set so that a later
    ''' disconnected activation skips the clipping.
    ''' </summary>
    Public Sub FitVersion()

        RemoveHandler tcFieldbus.SelectedIndexChanged, AddressOf tcFieldbus_SelectedIndexChanged

        ' With Revisions.Fieldbus above 0, the tab control is clipped to the CAN page and tab 0 is
        ' selected.
        If Revisions.Fieldbus > 0 Then
            tcFieldbus.Region = New Region(Me.tpCAN.Bounds)
            tabControlSelectedIndexSet(Me.tcFieldbus, 0)
        Else

        End If

        AddHandler tcFieldbus.SelectedIndexChanged, AddressOf tcFieldbus_SelectedIndexChanged

        firstLoad = True
    End Sub


    ''' <summary>
    ''' The To ranges match any ODList value lying numerically between the named Rx and Tx bounds,
    ''' so they rely on the enum's ordering.
    ''' </summary>
    Private Sub agent_ErrorMessage(ByVal index As ComLib.ODList, ByVal msg As String)
        Select Case index
            Case ComLib.ODList.PDO_Mapping_Rx_Buf0_Sub0 To ComLib.ODList.PDO_Mapping_Rx_Buf3_Sub3,
               ComLib.ODList.PDO_Mapping_Tx_Buf0_Sub0 To ComLib.ODList.PDO_Mapping_Tx_Buf3_Sub3
                ' breakBool is set atomically before the event is signalled, so a thread woken by
                ' FieldbusWriteEvent already sees the failure.
                Threading.Interlocked.Exchange(breakBool, True)

                FieldbusWriteEvent.Set()
        End Select
    End Sub
    ''' <summary>
    ''' A successful write to a PDO mapping entry only signals FieldbusWriteEvent and leaves
    ''' breakBool unchanged.
    ''' </summary>
    Private Sub agent_WriteOK(ByVal idx As ComLib.ODList)
        Select Case idx
            Case ComLib.ODList.PDO_Mapping_Rx_Buf0_Sub0 To ComLib.ODList.PDO_Mapping_Rx_Buf3_Sub3,
                ComLib.ODList.PDO_Mapping_Tx_Buf0_Sub0 To ComLib.ODList.PDO_Mapping_Tx_Buf3_Sub3
                FieldbusWriteEvent.Set()

        End Select
    End Sub
    Private Sub agent_NewData(ByVal index As ComLib.ODList, ByVal val As Object)
        Select Case index
            Case ComLib.ODList.fieldbus_ActiveNodeID
                ControlText(txtActiveNodeID, val)
            Case ComLib.ODList.fieldbus_PendingNodeID
                ControlText(txtPendingNodeID, val)
            Case ComLib.ODList.fieldbus_PersistentNodeID
                ControlText(txtPersistentNodeID, val)
            Case ComLib.ODList.fieldbus_ActiveBaudCode
                ControlText(txtActiveBaudCode, val)
            Case ComLib.ODList.fieldbus_PendingBaudCode
                ControlText(txtPendingBaudCode, val)
            Case ComLib.ODList.fieldbus_PersistentBaudCode
                ' The received value indexes PersistentBaudCode: 3 gives "250000", and IndexOf
                ' then finds that string's position among the combo items. The value must lie
                ' between 0 and 8 to index the array, and a string not present among the items
                ' gives -1.
                ComboBoxSelectedIndex(cbbPersistentBaudCode, cbbPersistentBaudCode.Items.IndexOf(PersistentBaudCode(val)))
            Case ComLib.ODList.fieldbus_SDORx_ObjectIdx0 To ComLib.ODList.fieldbus_SDORx_ObjectIdx3
                Dim value As UInteger = val
                Dim lblArr() As Label = New Label() {lbl101801, lbl101802, lbl101803, lbl101804}
                ' Subtracting the first SDORx entry picks the label, so ObjectIdx2 goes to
                ' lbl101803. The value is shown as eight hex digits, for example 1536 as
                ' "00000600".
                ControlText(lblArr(index - ComLib.ODList.fieldbus_SDORx_ObjectIdx0), value.ToString("X8"))
        End Select
    End Sub

    ''' <summary>
    ''' Drives the EDS download one segment at a time. A segment is appended, then flag True marks
    ''' it as the last one.
    ''' </summary>
    Private Sub agent_NewSegment(ByVal index As ComLib.ODList, ByVal val As Object, ByVal flag As Boolean)
        ' Segments that arrive while no download is running, or after Deactivate, are ignored.
        If isSaving = True Then
            edsStr.Append(val)
            ' While flag is False the next segment is requested. Once it is True, saveEvent wakes
            ' the waiting task, which writes edsStr to the file.
            isSaving = Not (flag)
            If isSaving Then
                agent.ReadSegment(ComLib.ODList.fieldbus_EDS_Segment)
            Else
                saveEvent.Set()
            End If
        End If

    End Sub
#End Region

End Class
