' Edits and writes PDO mapping groups for the fieldbus form. UpdateEtherCAT reads every Rx and Tx
' mapping entry and unpacks each one into an index box, a subindex box and a bit-length combo. An
' apply click is delayed through Sleep100BeforeCall and then runs clickWriteGroup. That method
' zeroes the group's length, writes its four entries one at a time and waits on the shared
' FieldbusWriteEvent after each write, then writes the count. HeartBeatHandler allows the node ID
' to be saved only while the motor-on bit is clear.
Imports ComLib

Partial Public Class SettingFieldbus
    Inherits System.Windows.Forms.Form
    Implements IActivate

    Public Enum FieldbusType
        CANOpen
        EtherCAT
    End Enum

    ''' <summary>
    ''' Bit lengths a PDO mapping entry holds in its low byte, as listed in bitLengthData.
    ''' </summary>
    Public Enum e_bitLength
        ''' <summary>
        ''' A zero low byte marks an unused entry, and setValue disables its combo.
        ''' </summary>
        bl00 = 0
        bl08 = 8
        bl16 = 16
        bl32 = 32
    End Enum

    ''' <summary>
    ''' Writes the node ID entered in txtPersistentNodeID; btnSaveNodeID then stores it.
    ''' </summary>
    Private Sub Save()
        ' The box's text is passed to agent.Write as it is; it is not parsed here.
        agent.Write(ODList.fieldbus_PersistentNodeID, txtPersistentNodeID.Text, False)
    End Sub

    ''' <summary>
    ''' Calls back on a pool thread 100 ms later, so the click returns at once and the focus has
    ''' settled on the pressed button.
    ''' </summary>
    Private Sub Sleep100BeforeCall(ByVal callback As Threading.WaitCallback, ByVal state As Object)
        Threading.ThreadPool.QueueUserWorkItem(Sub(s As Object)
                                                   Threading.Thread.Sleep(100)
                                                   callback(s)
                                               End Sub, state)
    End Sub

    ''' <summary>
    ''' Sends one mapping group while the waiting form is shown. Rx and Tx apply buttons pass the
    ''' same buffer number; the pressed one holds the focus.
    ''' </summary>
    Private Sub btnApplyWaitingThread_Click(ByVal state As Object)
        ' The state is the boxed buffer index that was queued by Sleep100BeforeCall.
        Dim buf As Integer = state
        ' Any focus other than this buffer's Tx apply button takes the Rx path.
        Dim isTx As Boolean = ActiveControl Is TxPDO(buf).applyButton
        ShowWaiting(Me)
        If isTx Then
            clickWriteGroup(TxPDO, ODList.PDO_Mapping_Send0_Buf1, buf)
        Else
            clickWriteGroup(RxPDO, ODList.PDO_Mapping_Rec0_Buf1, buf)
        End If
        ' Timeouts in clickWriteGroup return normally, so the waiting form also closes on those
        ' paths.
        CloseWaiting(Me)
    End Sub

    ''' <summary>
    ''' Returns the step that reads an entry's edited boxes into its value; the group itself is
    ''' sent by its apply button.
    ''' </summary>
    Private Function waitForEndOfUpdate(ByVal item As PDOMapping.ShowingTextboxes) As Action
        ' The delegate is bound to this entry, so invoking it later reads that entry's current
        ' boxes.
        Return AddressOf item.updateValue
    End Function

    ''' <summary>
    ''' Takes the spaces out of the box being edited, which the hex conversion rejects, then calls.
    ''' </summary>
    Private Sub DeleteSpaceBeforeCall(ByVal callback As Action)
        ' Only a focused TextBox is cleaned; if a combo or button has focus, nothing changes.
        Dim txt As TextBox = TryCast(ActiveControl, TextBox)
        If txt IsNot Nothing Then txt.Text = txt.Text.Replace(" ", "")
        callback()
    End Sub

    Private Sub HeartBeatHandler(ByVal data As ModuleHeartBeat.HbData)
        Dim isMotorOn As Boolean = GetBit(data.STW, 2)       'bit2: MotorOn 
        ' The node ID can be saved only while the motor is off.
        ControlEnabled(btnSaveNodeID, Not isMotorOn)
        ' Any other language leaves the hint text unchanged.
        If CurrentLanguage = "en" Then
            ControlText(lblHint, IIf(isMotorOn, "Motor off is necessary.", "Reset driver is necessary."))
        ElseIf CurrentLanguage = "zh-TW" Then
            ControlText(lblHint, IIf(isMotorOn, "馬達需要關閉", "需重啟驅動器"))
        End If
    End Sub


    Private Sub clickWriteGroup(PDOArr() As PDOMapping, ByVal startIdx As ODList, ByVal buf As Integer)
        ' This first pass converts every box before anything is sent, so bad hex throws while the
        ' device's mapping is still unchanged.
        For i As Integer = 0 To 3
            PDOArr(buf).subItem(i).updateValue()
        Next
        ' Clearing breakBool here means only a set made during the following wait aborts the
        ' write.
        Threading.Interlocked.Exchange(breakBool, False)
        FieldbusWriteEvent.Reset()
        agent.Write(PDOArr(buf).ODindexOfLength, 0)    'å¯«0

        ' If no confirmation arrives within 2000 ms, the group is left with length 0.
        If FieldbusWriteEvent.WaitOne(2000) = False Then
            Exit Sub
        End If
        If breakBool = True Then Exit Sub

        Dim count As Integer = 0
        For i As Integer = 0 To 3
            PDOArr(buf).subItem(i).updateValue()

            FieldbusWriteEvent.Reset()
            ' Each entry's address is the base plus 0x100 per buffer plus the entry number, so buf
            ' 2 and entry 1 give startIdx + &H201.
            agent.Write(startIdx + (buf * &H100) + i, PDOArr(buf).subItem(i).getValue())
            ' A timeout here stops before the length is written back.
            If FieldbusWriteEvent.WaitOne(2000) = False Then Exit Sub
            ' The count is one past the last nonzero entry, so entries [x, 0, y, 0] give 3, and
            ' the zero gap is included.
            If CBool(PDOArr(buf).subItem(i).getValue()) = True Then count = i + 1
        Next

        ' This final write is not waited on.
        agent.Write(PDOArr(buf).ODindexOfLength, count)     'å¯«count
        System.Diagnostics.Debug.WriteLine("count=" & CStr(count))
    End Sub

    ''' <summary>
    ''' Async Sub returns to the caller at its first Await. All reads are started before any is
    ''' awaited, so they can overlap.
    ''' </summary>
    Private Async Sub UpdateEtherCAT()
        Dim DicRx = New Dictionary(Of ODList, Task(Of Object))
        Dim DicTx = New Dictionary(Of ODList, Task(Of Object))

        'read all value
        For i As Integer = 0 To RxPDO.Length - 1
            For j As Integer = 0 To 3
                ' Entry j of Rx group i is at &H160001 + i*&H100 + j, so i=1 and j=2 give
                ' &H160103.
                DicRx.Add((&H160001 + i * &H100) + j, ModuleDataReader.GetValueAsync((&H160001 + i * &H100) + j))
            Next
        Next
        For i As Integer = 0 To TxPDO.Length - 1
            For j As Integer = 0 To 3
                DicTx.Add(&H1A0001 + i * &H100 + j, ModuleDataReader.GetValueAsync(&H1A0001 + i * &H100 + j))
            Next
        Next

        For i As Integer = 0 To RxPDO.Length - 1 'Write RxPDO
            For j As Integer = 0 To 3
                Dim shootingTextbox As PDOMapping.ShowingTextboxes = RxPDO(i).subItem(j)
                ' The results are awaited in group order, and the Object is converted implicitly
                ' to UInteger.
                shootingTextbox.setValue(Await DicRx((&H160001 + i * &H100) + j))
            Next
        Next

        For i As Integer = 0 To TxPDO.Length - 1 'Write TxPDO
            For j As Integer = 0 To 3
                Dim shootingTextbox As PDOMapping.ShowingTextboxes = TxPDO(i).subItem(j)
                shootingTextbox.setValue(Await DicTx(&H1A0001 + i * &H100 + j))
            Next
        Next
    End Sub

  
    Public Class PDOMapping
        Public applyButton As Windows.Forms.Button
        Public subItem(3) As ShowingTextboxes
        Public ODindexOfLength As ODList
        ''' <summary>
        ''' Holds the bit-length strings that are shown in each combo.
        ''' </summary>
        Private dataSrc As New List(Of String)
        Sub New(ByVal ODidx As ODList, ByVal btn As Button, ByVal dataSource As List(Of String))
            For i As Integer = 0 To subItem.Length - 1
                subItem(i) = New ShowingTextboxes
            Next
            ODindexOfLength = ODidx
            applyButton = btn
            dataSrc = dataSource
        End Sub

        Sub SetTextbox(ByVal Index As Integer, ByRef Idx As TextBox, ByRef SubIdx As TextBox, ByRef Bitlength As ComboBox)
            subItem(Index).txtIdx = Idx
            subItem(Index).txtSubIdx = SubIdx
            ' ToArray gives each combo its own array, so combos bound from one list don't share a
            ' selection position.
            Bitlength.DataSource = dataSrc.ToArray
            ComboBoxSelectedIndex(Bitlength, 0)
            subItem(Index).cbbBitLength = Bitlength
        End Sub


        ''' <summary>
        ''' A mapping entry is packed as a UInt32: the index in bits 16–31, the subindex in bits
        ''' 8–15 and the bit length in the low byte.
        ''' </summary>
        Class ShowingTextboxes
            Private value As UInteger
            Public txtIdx As TextBox
            Public txtSubIdx As TextBox
            Public cbbBitLength As ComboBox
            Sub New()
            End Sub

            Sub setValue(ByVal val As UInteger)
                value = val
                ' For example, &H60400110 shows "0x6040" and "0x1" and selects combo item 2 (16
                ' bits).
                ControlText(txtIdx, "0x" & ((value And &HFFFF0000) >> 16).ToString("X"))
                ControlText(txtSubIdx, "0x" & ((value And &HFF00) >> 8).ToString("X"))
                ' A low byte other than 0, 8, 16 or 32 leaves the combo as it was.
                Select Case value And &HFF
                    Case e_bitLength.bl00
                        ComboBoxSelectedIndex(cbbBitLength, 0)
                        ControlEnabled(cbbBitLength, False)
                    Case e_bitLength.bl08
                        ComboBoxSelectedIndex(cbbBitLength, 1)
                        ControlEnabled(cbbBitLength, True)
                    Case e_bitLength.bl16
                        ComboBoxSelectedIndex(cbbBitLength, 2)
                        ControlEnabled(cbbBitLength, True)
                    Case e_bitLength.bl32
                        ComboBoxSelectedIndex(cbbBitLength, 3)
                        ControlEnabled(cbbBitLength, True)
                End Select
            End Sub
            Sub updateValue()
                ' Convert.ToUInt32 with base 16 accepts the "0x" prefix shown by setValue; the
                ' selected combo item supplies the low byte.
                value = (Convert.ToUInt32(txtIdx.Text, 16) << 16) + (Convert.ToUInt32(txtSubIdx.Text, 16) << 8) + ComboBoxGetItem(cbbBitLength, ComboBoxSelectedIndex(cbbBitLength))
            End Sub
            Function getValue() As UInteger
                ' The value is recomputed from the boxes rather than read from the stored field,
                ' so it reflects edits made since updateValue.
                Return (Convert.ToUInt32(txtIdx.Text, 16) << 16) + (Convert.ToUInt32(txtSubIdx.Text, 16) << 8) + ComboBoxGetItem(cbbBitLength, ComboBoxSelectedIndex(cbbBitLength))
            End Function
        End Class
    End Class
End Class
