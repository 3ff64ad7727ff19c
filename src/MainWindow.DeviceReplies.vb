' Validates framed replies from a connected device and turns their JSON payload into state changes
' and control updates on the main window and the firmware form. ProcessPacket checks the frame
' (length, two header bytes, a length field and a trailing CRC16-Modbus computed by Crc16Modbus),
' cuts out the JSON text and hands it to ProcessJsonData. ProcessJsonData deserializes that text
' into GoStreamData and dispatches on its id. Each id reads positional entries from the value
' array, usually a channel or slot in element 0 and the setting in element 1, and writes the
' result through SafeUpdateControl so control changes run on the owning thread. Macro replies are
' appended to the shared macroList, which ButtonMacros_Click later passes to the macros window,
' and preview index replies move the highlight in PrevButtonColor.
Imports System.Text.Json
Imports System.Globalization
Imports System.Text

Partial Public Class MainWindow
    Inherits System.Windows.Forms.Form



    ''' <summary>
    ''' Returns True once a frame has passed every check and its JSON has been handed on, and False
    ''' for any failed check, because every Throw below lands in the local Catch. Frame layout as
    ''' read here: bytes 0 and 1 are the header, byte 2 is not read, bytes 3 and 4 hold a length,
    ''' JSON starts at byte 5, and the last two bytes hold a CRC. A True result only means the frame
    ''' was valid, since ProcessJsonData swallows its own errors.
    ''' </summary>
    Private Function ProcessPacket(packet As Byte()) As Boolean
        Try
            ' Five bytes is the smallest frame for which the header and the length field at
            ' offsets 3 and 4 can be read; a shorter array would otherwise fail inside
            ' BitConverter.
            If packet.Length < 5 Then
                Throw New Exception("Csomag túl rövid")
            End If

            ' Fejléc ellenőrzése
            If packet(0) <> HEAD1 OrElse packet(1) <> HEAD2 Then
                ' A wrong first or second byte rejects the frame before its length field is
                ' trusted.
                Throw New Exception("Érvénytelen fejléc")
            End If


            ' JSON hossz kiolvasása (pl. 2 bájtos little-endian érték)
            Dim jsonLength As UInt16 = BitConverter.ToUInt16(packet, 3)
            ' BitConverter uses the machine's byte order, so on the usual little-endian hosts the
            ' length is read low byte first. The length counts every byte after the five-byte
            ' prefix, CRC included: a 20-byte frame must carry 15 here, and its bytes 5 to 19 form
            ' the slice taken further down.
            Dim jsonStart As Integer = 5

            ' Ellenőrizzük, hogy a teljes csomaghossz egyezik-e az előre megadott hosszal
            If jsonLength + 5 <> packet.Length Then
                ' Missing or extra bytes make the real length differ from the announced one, and
                ' the frame is rejected before the CRC is even computed.
                Throw New Exception("Hibás csomaghossz")
            End If

            ' CRC kiolvasása és ellenőrzése
            Dim receivedCrc As UInt16 = BitConverter.ToUInt16(packet, packet.Length - 2)
            ' The CRC covers every byte before the last two, header and length included. In the
            ' 20-byte example that is bytes 0 to 17, compared against bytes 18 and 19 read in host
            ' byte order.
            Dim computedCrc As UInt16 = Crc16Modbus(packet.Take(packet.Length - 2).ToArray())

            If receivedCrc <> computedCrc Then
                Throw New Exception("CRC hiba")
            End If

            ' JSON adat kinyerése a csomagból
            Dim jsonData As Byte() = packet.Skip(jsonStart).Take(jsonLength).ToArray()
            ' Because the length includes the CRC, the slice also holds the two CRC bytes at its
            ' end. The decoded text therefore carries them as trailing characters until the cut at
            ' the first closing brace removes them.
            Dim jsonString As String = Encoding.UTF8.GetString(jsonData)


            ' Levágjuk a JSON szöveget az első '}' karakternél
            Dim idx As Integer = jsonString.IndexOf("}")
            If idx = -1 Then
                ' Without a closing brace, the whole text, trimmed, goes through CBool, which
                ' accepts forms such as True, False or a number and throws on anything else. The
                ' Catch turns that throw into False, and no JSON is processed on this path.
                Return CBool(jsonString.Trim())
            End If

            ' Everything up to and including the first closing brace is kept, which drops the CRC
            ' bytes and anything after them. Only a flat object arrives intact; a nested object
            ' would be cut at its inner brace and then fail to deserialize inside ProcessJsonData.
            jsonString = jsonString.Substring(0, idx + 1)

            ' Pl. ha üres, akkor false-t adunk vissza
            If String.IsNullOrWhiteSpace(jsonString) Then
                Return False
            End If

            ' --- innentől kezdve minden a már lecsupaszított JSON-ra dolgozunk ---
            ProcessJsonData(jsonString)
            ' ProcessJsonData runs first on this thread and routes its own control changes.
            ' UpdateUIFromPacket afterwards re-enters on the UI thread through a blocking Invoke,
            ' so this call waits until the UI thread is free.
            UpdateUIFromPacket(jsonString)

            Return True


        Catch ex As Exception
            ' Every failure, whether a thrown check or a failed CBool, ends here with False and
            ' nothing logged, so the caller only learns that the frame was refused.
            Return False
        End Try
    End Function


    ' CRC16-Modbus
    Private Function Crc16Modbus(data As Byte()) As UInt16
        ' Reflected CRC-16/MODBUS: the register starts at FFFF, each byte is xored into its low
        ' bits, and the register is then shifted right eight times, xoring in the reversed
        ' polynomial A001 whenever the bit shifted out is 1; there is no final xor. The ASCII
        ' string 123456789 gives 4B37, and an empty array returns FFFF unchanged.
        Dim crc As UInt16 = &HFFFF
        For Each b As Byte In data
            ' Xor with a Byte widens the byte to UInt16, so only the low eight bits of the
            ' register change.
            crc = crc Xor b
            For i As Integer = 0 To 7
                If (crc And &H1) <> 0 Then
                    ' The low bit is tested before the shift because it is the bit that falls out;
                    ' the reflected form processes each byte least significant bit first.
                    crc = (crc >> 1) Xor &HA001US
                Else
                    crc >>= 1
                End If
            Next
        Next
        ' The result is compared directly with the value BitConverter reads from the last two
        ' frame bytes, so on a little-endian host the device has to send the CRC low byte first.
        Return crc
    End Function

    Private Sub UpdateUIFromPacket(packetData As String)
        ' From a worker thread, the method re-invokes itself on the UI thread and waits; once
        ' there, InvokeRequired is False and the method returns without further work.
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of String)(AddressOf UpdateUIFromPacket), packetData)
        End If
    End Sub


    ''' <summary>
    ''' Dispatches one reply on its id to exactly one branch of the ElseIf chain; an unknown id
    ''' matches none and changes nothing. Any error inside ends in the empty Catch and the message
    ''' is dropped silently. Errors include a missing value element, a JSON kind that GetInt16 or
    ''' GetDouble cannot read, or an out-of-range SelectedIndex raised through Invoke.
    ''' </summary>
    Private Sub ProcessJsonData(jsonData As String)
        Try
            If String.IsNullOrWhiteSpace(jsonData) Then
                ' Ide került az üres ellenőrzés, így nem történik deszerializálási kísérlet üres adattal.
                Exit Sub
            End If

            ' Deszerializáljuk a JSON stringet a GoStreamData objektumba
            Dim data As GoStreamData = System.Text.Json.JsonSerializer.Deserialize(Of GoStreamData)(jsonData)

            ' Program Index
            If data.id = "pgmIndex" OrElse data.id = "pvwIndex" Then
                ' Only the first element is used. GetInt32 throws for a number with a fraction or
                ' one beyond Int32, and the Catch drops it. The 0 to 7 check below allows eight
                ' indexes, and PrevButtonColor checks its own array length again.
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    Dim jsonElement As JsonElement = data.value(0)

                    ' ⇢ ha nem szám-valós, visszatérünk
                    If jsonElement.ValueKind <> JsonValueKind.Number Then Exit Sub

                    ' Itt biztosan számot olvasunk ki
                    Dim idx As Integer = jsonElement.GetInt32()

                    ' Indexhatár-ellenőrzés
                    If idx < 0 OrElse idx > 7 Then Exit Sub

                    ' Már dolgozhatunk vele:
                    If data.id = "pgmIndex" Then
                        ' Program and preview replies share the validation above and differ only
                        ' in which method recolours the buttons.
                        ProgButtonColor(idx)
                    Else
                        PrevButtonColor(idx)
                    End If
                End If

                ' Macro Info
            ElseIf data.id = "macroInfo" Then
                ' Each macroInfo reply adds one entry to macroList; nothing here clears or
                ' deduplicates the list, so a repeated reply for the same index yields two
                ' entries.
                StoreMacroInfo(data)

                ' Macro Run
            ElseIf data.id = "macroRun" Then
                ' At least two elements are required, even when the status is 0 and element 1 is
                ' never read.
                If data.value IsNot Nothing AndAlso data.value.Count >= 2 Then
                    Dim runStatus As JsonElement = data.value(0)

                    If runStatus.ValueKind = JsonValueKind.Number Then
                        ' 1 esetén true, minden más esetén false
                        If runStatus.GetInt32() = 1 Then
                            ' The status is set before the macro number is read. If the number is
                            ' not numeric, MacroRunStatus is still True and MacroRunNumber keeps
                            ' its earlier value. The same holds if the number lies beyond Short,
                            ' because CShort then throws.
                            MacroRunStatus = True

                            Dim macroNumberElement As JsonElement = data.value(1)
                            If macroNumberElement.ValueKind = JsonValueKind.Number Then
                                MacroRunNumber = CShort(macroNumberElement.GetInt32())
                            End If
                        Else
                            MacroRunStatus = False
                            ' Jelenleg NEM módosítjuk a MacroRunNumber értékét,
                            ' tehát megtartja az utolsó értéket
                        End If
                    End If
                End If

                '  Device Name
            ElseIf data.id = "deviceName" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    ' GetString returns Nothing for a JSON null and throws for a number or any
                    ' other non-string kind; after a throw, the Catch leaves DeviceName as it was.
                    DeviceName = data.value(0).GetString()
                End If
            ElseIf data.id = "superSourceControlStyle" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    ' The lambda reads data.value(0) when it runs on the control's thread. An
                    ' index outside the combo box items raises ArgumentOutOfRangeException, either
                    ' directly or carried back through Invoke, and the Catch drops it.
                    SafeUpdateControl(NewFirmwareForm.ComboBoxSuperSource, Sub()
                                                                               NewFirmwareForm.ComboBoxSuperSource.SelectedIndex = data.value(0).GetInt32()
                                                                           End Sub)
                End If

                ' Still X Position
            ElseIf data.id = "stillXPosition" Then
                ' Element 0 picks the still, 0 for the first and any other value for the second,
                ' and element 1 is the position. Both elements must be present; with only one,
                ' reading element 1 throws and the Catch skips the update.
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then

                    ' The position is formatted with two decimals and a point regardless of the
                    ' user's culture, for example 1.5 becomes 1.50. The text is built here, before
                    ' the lambda, so the UI thread only assigns a finished string.
                    Dim value1 As String = data.value(1).GetDouble().ToString("F2", CultureInfo.InvariantCulture)

                    Dim value0 As Int16 = data.value(0).GetInt16()

                    If value0 = 0 Then
                        SafeUpdateControl(NewFirmwareForm.TextBoxStill1X, Sub()
                                                                              NewFirmwareForm.TextBoxStill1X.Text = value1
                                                                          End Sub)

                    Else
                        SafeUpdateControl(NewFirmwareForm.TextBoxStill2X, Sub()
                                                                              NewFirmwareForm.TextBoxStill2X.Text = value1
                                                                          End Sub)

                    End If

                End If
                ' Still Y Position
            ElseIf data.id = "stillYPosition" Then
                ' Same layout and formatting as the X branch: 0 in element 0 selects the first
                ' still and any other value the second, and element 1 gives text such as -0.25.
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    Dim value1 As String = data.value(1).GetDouble().ToString("F2", CultureInfo.InvariantCulture)

                    Dim value0 As Int16 = data.value(0).GetInt16()

                    If value0 = 0 Then
                        SafeUpdateControl(NewFirmwareForm.TextBoxStill1Y, Sub()
                                                                              NewFirmwareForm.TextBoxStill1Y.Text = value1
                                                                          End Sub)

                    Else
                        SafeUpdateControl(NewFirmwareForm.TextBoxStill2Y, Sub()
                                                                              NewFirmwareForm.TextBoxStill2Y.Text = value1
                                                                          End Sub)

                    End If

                End If

                '            HPF ----------------------------------------------------------------------------------------------------------------------------
            ElseIf data.id = "audioHPFEnable" Then
                ' Element 0 is the channel, an Int16 that must fall inside the seven-entry control
                ' array. Element 1 is the enable flag: exactly 1 checks the box and any other
                ' integer, such as 0 or 2, clears it.
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then

                    Dim value0 As Int16 = data.value(0).GetInt16()
                    Dim value1 As Boolean = data.value(1).GetInt16() = 1

                    ' The array is rebuilt for each message, so channel n addresses HpfControl n
                    ' on NewFirmwareForm, from 0 to 6.
                    Dim HpfControlsArray() As HPFControl = {NewFirmwareForm.HpfControl0, NewFirmwareForm.HpfControl1, NewFirmwareForm.HpfControl2,
                        NewFirmwareForm.HpfControl3, NewFirmwareForm.HpfControl4, NewFirmwareForm.HpfControl5, NewFirmwareForm.HpfControl6}


                    ' A channel outside 0 to 6 changes nothing and raises no exception.
                    If value0 >= 0 AndAlso value0 < HpfControlsArray.Length Then


                        SafeUpdateControl(HpfControlsArray(value0).CheckBoxaudioHPFEnable, Sub()
                                                                                               ' value0 and value1 are locals captured by the
                                                                                               ' lambda and not reassigned afterwards, so the UI
                                                                                               ' thread sees the values read above.
                                                                                               HpfControlsArray(value0).CheckBoxaudioHPFEnable.Checked = value1
                                                                                           End Sub)
                    End If
                End If
            ElseIf data.id = "audioHPFFrequency" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    ' Frequency is shown with two decimals, for example 80 becomes 80.00; the
                    ' channel rule matches the enable branch.
                    Dim value1 As String = data.value(1).GetDouble().ToString("F2", CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim HpfControlsArray() As HPFControl = {NewFirmwareForm.HpfControl0, NewFirmwareForm.HpfControl1, NewFirmwareForm.HpfControl2,
NewFirmwareForm.HpfControl3, NewFirmwareForm.HpfControl4, NewFirmwareForm.HpfControl5, NewFirmwareForm.HpfControl6}

                    If value0 >= 0 AndAlso value0 < HpfControlsArray.Length Then


                        SafeUpdateControl(HpfControlsArray(value0).audioHPFFrequency, Sub()
                                                                                          HpfControlsArray(value0).audioHPFFrequency.Text = value1
                                                                                      End Sub)

                    End If
                End If
            ElseIf data.id = "audioHPFSlope" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    ' The invariant culture keeps a decimal point, as the "F2" text of the
                    ' neighbouring branches does, but without a fixed number of decimals.
                    Dim value1 As String = data.value(1).GetDouble().ToString(CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim HpfControlsArray() As HPFControl = {NewFirmwareForm.HpfControl0, NewFirmwareForm.HpfControl1, NewFirmwareForm.HpfControl2,
NewFirmwareForm.HpfControl3, NewFirmwareForm.HpfControl4, NewFirmwareForm.HpfControl5, NewFirmwareForm.HpfControl6}

                    ' Same channel range as the other HPF replies; a slope of 12 shows as 12 and
                    ' 6.5 as 6.5, with no padded decimals.
                    If value0 >= 0 AndAlso value0 < HpfControlsArray.Length Then


                        SafeUpdateControl(HpfControlsArray(value0).audioHPFSlope, Sub()
                                                                                          HpfControlsArray(value0).audioHPFSlope.Text = value1
                                                                                      End Sub)

                    End If
                End If

                ' NoiseGate ----------------------------------------------------------------------------------------------------------------------------

            ElseIf data.id = "audioNoiseGateEnable" Then
                ' Noise gate replies follow the HPF pattern over the seven GateControl instances:
                ' element 0 is the channel, element 1 the value, and only 1 counts as enabled.
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then

                    Dim value0 As Int16 = data.value(0).GetInt16()
                    Dim value1 As Boolean = data.value(1).GetInt16() = 1

                    Dim GateControlsArray() As GateControl = {NewFirmwareForm.GateControl0, NewFirmwareForm.GateControl1, NewFirmwareForm.GateControl2,
            NewFirmwareForm.GateControl3, NewFirmwareForm.GateControl4, NewFirmwareForm.GateControl5, NewFirmwareForm.GateControl6}

                    If value0 >= 0 AndAlso value0 < GateControlsArray.Length Then


                        SafeUpdateControl(GateControlsArray(value0).CheckBoxaudioNoiseGateEnable, Sub()
                                                                                                      GateControlsArray(value0).CheckBoxaudioNoiseGateEnable.Checked = value1
                                                                                                  End Sub)

                    End If
                End If
            ElseIf data.id = "audioNoiseGateThreshold" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    ' Threshold uses one decimal, for example -40 shows as -40.0 and -35.57 as
                    ' -35.6.
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim GateControlsArray() As GateControl = {NewFirmwareForm.GateControl0, NewFirmwareForm.GateControl1, NewFirmwareForm.GateControl2,
            NewFirmwareForm.GateControl3, NewFirmwareForm.GateControl4, NewFirmwareForm.GateControl5, NewFirmwareForm.GateControl6}

                    If value0 >= 0 AndAlso value0 < GateControlsArray.Length Then


                        SafeUpdateControl(GateControlsArray(value0).audioNoiseGateThreshold, Sub()
                                                                                                 GateControlsArray(value0).audioNoiseGateThreshold.Text = value1
                                                                                             End Sub)

                    End If
                End If
            ElseIf data.id = "audioNoiseGateAttackTime" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    ' The invariant culture keeps a decimal point at full precision, not with the
                    ' "F1" format used for threshold and range.
                    Dim value1 As String = data.value(1).GetDouble().ToString(CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim GateControlsArray() As GateControl = {NewFirmwareForm.GateControl0, NewFirmwareForm.GateControl1, NewFirmwareForm.GateControl2,
            NewFirmwareForm.GateControl3, NewFirmwareForm.GateControl4, NewFirmwareForm.GateControl5, NewFirmwareForm.GateControl6}

                    If value0 >= 0 AndAlso value0 < GateControlsArray.Length Then


                        SafeUpdateControl(GateControlsArray(value0).audioNoiseGateAttackTime, Sub()
                                                                                                  GateControlsArray(value0).audioNoiseGateAttackTime.Text = value1
                                                                                              End Sub)

                    End If
                End If
            ElseIf data.id = "audioNoiseGateHoldTime" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    ' Hold time, like attack and release, keeps its full value, so 250 shows as
                    ' 250 and 12.5 as 12.5.
                    Dim value1 As String = data.value(1).GetDouble().ToString(CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim GateControlsArray() As GateControl = {NewFirmwareForm.GateControl0, NewFirmwareForm.GateControl1, NewFirmwareForm.GateControl2,
            NewFirmwareForm.GateControl3, NewFirmwareForm.GateControl4, NewFirmwareForm.GateControl5, NewFirmwareForm.GateControl6}

                    If value0 >= 0 AndAlso value0 < GateControlsArray.Length Then


                        SafeUpdateControl(GateControlsArray(value0).audioNoiseGateHoldTime, Sub()
                                                                                                GateControlsArray(value0).audioNoiseGateHoldTime.Text = value1
                                                                                            End Sub)

                    End If
                End If
            ElseIf data.id = "audioNoiseGateReleaseTime" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    Dim value1 As String = data.value(1).GetDouble().ToString(CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim GateControlsArray() As GateControl = {NewFirmwareForm.GateControl0, NewFirmwareForm.GateControl1, NewFirmwareForm.GateControl2,
            NewFirmwareForm.GateControl3, NewFirmwareForm.GateControl4, NewFirmwareForm.GateControl5, NewFirmwareForm.GateControl6}

                    If value0 >= 0 AndAlso value0 < GateControlsArray.Length Then


                        SafeUpdateControl(GateControlsArray(value0).audioNoiseGateReleaseTime, Sub()
                                                                                                   GateControlsArray(value0).audioNoiseGateReleaseTime.Text = value1
                                                                                               End Sub)

                    End If
                End If
            ElseIf data.id = "audioNoiseGateRange" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    ' Range uses the same one-decimal format as the gate threshold.
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim GateControlsArray() As GateControl = {NewFirmwareForm.GateControl0, NewFirmwareForm.GateControl1, NewFirmwareForm.GateControl2,
            NewFirmwareForm.GateControl3, NewFirmwareForm.GateControl4, NewFirmwareForm.GateControl5, NewFirmwareForm.GateControl6}

                    If value0 >= 0 AndAlso value0 < GateControlsArray.Length Then


                        SafeUpdateControl(GateControlsArray(value0).audioNoiseGateRange, Sub()
                                                                                             GateControlsArray(value0).audioNoiseGateRange.Text = value1
                                                                                         End Sub)

                    End If
                End If

            ElseIf data.id = "audioCompressorEnable" Then

                ' Compressor replies reuse the channel pattern over the seven CompressorControl
                ' instances; the enable box is checked only for exactly 1.
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then

                    Dim value0 As Int16 = data.value(0).GetInt16()
                    Dim value1 As Boolean = data.value(1).GetInt16() = 1

                    Dim CompressorControlsArray() As CompressorControl = {NewFirmwareForm.CompressorControl0, NewFirmwareForm.CompressorControl1, NewFirmwareForm.CompressorControl2,
                        NewFirmwareForm.CompressorControl3, NewFirmwareForm.CompressorControl4, NewFirmwareForm.CompressorControl5, NewFirmwareForm.CompressorControl6}

                    If value0 >= 0 AndAlso value0 < CompressorControlsArray.Length Then


                        SafeUpdateControl(CompressorControlsArray(value0).CheckBoxaudioCompressorEnable, Sub()
                                                                                                             CompressorControlsArray(value0).CheckBoxaudioCompressorEnable.Checked = value1
                                                                                                         End Sub)
                    End If
                End If
            ElseIf data.id = "audioCompressorThreshold" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    ' Every numeric compressor field (threshold, ratio, attack, release and gain)
                    ' is shown with one decimal, for example a ratio of 4 becomes 4.0.
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim CompressorControlsArray() As CompressorControl = {NewFirmwareForm.CompressorControl0, NewFirmwareForm.CompressorControl1, NewFirmwareForm.CompressorControl2,
            NewFirmwareForm.CompressorControl3, NewFirmwareForm.CompressorControl4, NewFirmwareForm.CompressorControl5, NewFirmwareForm.CompressorControl6}

                    If value0 >= 0 AndAlso value0 < CompressorControlsArray.Length Then


                        SafeUpdateControl(CompressorControlsArray(value0).audioCompressorThreshold, Sub()
                                                                                                        CompressorControlsArray(value0).audioCompressorThreshold.Text = value1
                                                                                                    End Sub)

                    End If
                End If
            ElseIf data.id = "audioCompressorRatio" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim CompressorControlsArray() As CompressorControl = {NewFirmwareForm.CompressorControl0, NewFirmwareForm.CompressorControl1, NewFirmwareForm.CompressorControl2,
            NewFirmwareForm.CompressorControl3, NewFirmwareForm.CompressorControl4, NewFirmwareForm.CompressorControl5, NewFirmwareForm.CompressorControl6}

                    If value0 >= 0 AndAlso value0 < CompressorControlsArray.Length Then


                        SafeUpdateControl(CompressorControlsArray(value0).audioCompressorRatio, Sub()
                                                                                                    CompressorControlsArray(value0).audioCompressorRatio.Text = value1
                                                                                                End Sub)

                    End If
                End If
            ElseIf data.id = "audioCompressorAttackTime" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim CompressorControlsArray() As CompressorControl = {NewFirmwareForm.CompressorControl0, NewFirmwareForm.CompressorControl1, NewFirmwareForm.CompressorControl2,
            NewFirmwareForm.CompressorControl3, NewFirmwareForm.CompressorControl4, NewFirmwareForm.CompressorControl5, NewFirmwareForm.CompressorControl6}

                    If value0 >= 0 AndAlso value0 < CompressorControlsArray.Length Then


                        SafeUpdateControl(CompressorControlsArray(value0).audioCompressorAttackTime, Sub()
                                                                                                         CompressorControlsArray(value0).audioCompressorAttackTime.Text = value1
                                                                                                     End Sub)

                    End If
                End If
            ElseIf data.id = "audioCompressorReleaseTime" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim CompressorControlsArray() As CompressorControl = {NewFirmwareForm.CompressorControl0, NewFirmwareForm.CompressorControl1, NewFirmwareForm.CompressorControl2,
            NewFirmwareForm.CompressorControl3, NewFirmwareForm.CompressorControl4, NewFirmwareForm.CompressorControl5, NewFirmwareForm.CompressorControl6}

                    If value0 >= 0 AndAlso value0 < CompressorControlsArray.Length Then


                        SafeUpdateControl(CompressorControlsArray(value0).audioCompressorReleaseTime, Sub()
                                                                                                          CompressorControlsArray(value0).audioCompressorReleaseTime.Text = value1
                                                                                                      End Sub)

                    End If
                End If
            ElseIf data.id = "audioCompressorGain" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)
                    Dim value0 As Int16 = data.value(0).GetInt16()

                    Dim CompressorControlsArray() As CompressorControl = {NewFirmwareForm.CompressorControl0, NewFirmwareForm.CompressorControl1, NewFirmwareForm.CompressorControl2,
            NewFirmwareForm.CompressorControl3, NewFirmwareForm.CompressorControl4, NewFirmwareForm.CompressorControl5, NewFirmwareForm.CompressorControl6}

                    If value0 >= 0 AndAlso value0 < CompressorControlsArray.Length Then


                        SafeUpdateControl(CompressorControlsArray(value0).audioCompressorGain, Sub()
                                                                                                   CompressorControlsArray(value0).audioCompressorGain.Text = value1
                                                                                               End Sub)

                    End If
                End If

                ' Limiter 
            ElseIf data.id = "audioLimiterEnable" Then
                ' Only one limiter exists, on ProgramAudioControl0, so element 0 is not read; the
                ' guard requires two elements because the setting sits in element 1.
                If data.value IsNot Nothing AndAlso data.value.Count > 1 Then
                    Dim value1 As Boolean = data.value(1).GetInt16() = 1

                    SafeUpdateControl(NewFirmwareForm.ProgramAudioControl0.CheckBoxaudioLimiterEnable, Sub()
                                                                                                           NewFirmwareForm.ProgramAudioControl0.CheckBoxaudioLimiterEnable.Checked = value1
                                                                                                       End Sub)


                End If

                ' Limiter Threshold
            ElseIf data.id = "audioLimiterThreshold" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 1 Then
                    ' For example, -1 shows as -1.0; attack, release and gain below use the same
                    ' one-decimal format.
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)

                    SafeUpdateControl(NewFirmwareForm.ProgramAudioControl0.audioLimiterThreshold, Sub()
                                                                                                      NewFirmwareForm.ProgramAudioControl0.audioLimiterThreshold.Text = value1
                                                                                                  End Sub)

                End If


            ElseIf data.id = "audioLimiterAttackTime" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 1 Then
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)

                    SafeUpdateControl(NewFirmwareForm.ProgramAudioControl0.audioLimiterAttackTime, Sub()
                                                                                                       NewFirmwareForm.ProgramAudioControl0.audioLimiterAttackTime.Text = value1
                                                                                                   End Sub)

                End If

            ElseIf data.id = "audioLimiterReleaseTime" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 1 Then
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)

                    SafeUpdateControl(NewFirmwareForm.ProgramAudioControl0.audioLimiterReleaseTime, Sub()
                                                                                                        NewFirmwareForm.ProgramAudioControl0.audioLimiterReleaseTime.Text = value1
                                                                                                    End Sub)

                End If

            ElseIf data.id = "audioLimiterGain" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 1 Then
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)

                    SafeUpdateControl(NewFirmwareForm.ProgramAudioControl0.audioLimiterGain, Sub()
                                                                                                 NewFirmwareForm.ProgramAudioControl0.audioLimiterGain.Text = value1
                                                                                             End Sub)

                End If


                'AutoSwitching  ----------------------------------------------------------------------------------------------------------------------------


            ElseIf data.id = "autoSwitchingEnable" Then
                ' Unlike the other enable replies, this one has no channel and carries its flag in
                ' element 0, so a single element suffices; only 1 checks the box.
                If data.value IsNot Nothing AndAlso data.value.Count > 0 Then

                    Dim value1 As Boolean = data.value(0).GetInt16() = 1

                    SafeUpdateControl(NewFirmwareForm.AutoSwitching0.CheckBoxautoSwitchingEnable, Sub()
                                                                                                      NewFirmwareForm.AutoSwitching0.CheckBoxautoSwitchingEnable.Checked = value1
                                                                                                  End Sub)

                End If

            ElseIf data.id = "autoSwitchingAudioThreshold" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 1 Then
                    ' Element 0 selects one of two threshold boxes; any value other than 0 or 1 is
                    ' ignored.
                    Dim value0 As Int16 = data.value(0).GetInt16()
                    Dim value1 As String = data.value(1).GetDouble().ToString("F1", CultureInfo.InvariantCulture)

                    If value0 = 0 Then
                        SafeUpdateControl(NewFirmwareForm.AutoSwitching0.autoSwitchingAudioThreshold0, Sub()
                                                                                                           NewFirmwareForm.AutoSwitching0.autoSwitchingAudioThreshold0.Text = value1
                                                                                                       End Sub)

                    ElseIf value0 = 1 Then
                        SafeUpdateControl(NewFirmwareForm.AutoSwitching0.autoSwitchingAudioThreshold1, Sub()
                                                                                                           NewFirmwareForm.AutoSwitching0.autoSwitchingAudioThreshold1.Text = value1
                                                                                                       End Sub)

                    End If

                End If
            ElseIf data.id = "autoSwitchingAudioSource" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 1 Then
                    Dim value0 As Int16 = data.value(0).GetInt16()
                    ' Element 1 becomes the combo box SelectedIndex directly. An index beyond the
                    ' items throws through SafeUpdateControl and the Catch drops the reply, while
                    ' -1 clears the selection.
                    Dim value1 As Int16 = data.value(1).GetInt16

                    If value0 = 0 Then

                        SafeUpdateControl(NewFirmwareForm.AutoSwitching0.ComboBoxautoSwitchingAudioSource0, Sub()
                                                                                                               NewFirmwareForm.AutoSwitching0.ComboBoxautoSwitchingAudioSource0.SelectedIndex = value1
                                                                                                           End Sub)


                    ElseIf value0 = 1 Then
                        SafeUpdateControl(NewFirmwareForm.AutoSwitching0.ComboBoxautoSwitchingAudioSource1, Sub()
                                                                                                               NewFirmwareForm.AutoSwitching0.ComboBoxautoSwitchingAudioSource1.SelectedIndex = value1
                                                                                                           End Sub)


                    End If

                End If
            ElseIf data.id = "autoSwitchingVideoMapping" Then
                If data.value IsNot Nothing AndAlso data.value.Count > 1 Then
                    Dim value0 As Int16 = data.value(0).GetInt16()
                    ' Video mapping has three slots, 0 to 2; any other slot number changes
                    ' nothing.
                    Dim value1 As Int16 = data.value(1).GetInt16

                    If value0 = 0 Then

                        SafeUpdateControl(NewFirmwareForm.AutoSwitching0.ComboBoxautoSwitchingVideoMapping0, Sub()
                                                                                                               NewFirmwareForm.AutoSwitching0.ComboBoxautoSwitchingVideoMapping0.SelectedIndex = value1
                                                                                                           End Sub)


                    ElseIf value0 = 1 Then
                        SafeUpdateControl(NewFirmwareForm.AutoSwitching0.ComboBoxautoSwitchingVideoMapping1, Sub()
                                                                                                               NewFirmwareForm.AutoSwitching0.ComboBoxautoSwitchingVideoMapping1.SelectedIndex = value1
                                                                                                           End Sub)

                    ElseIf value0 = 2 Then
                        SafeUpdateControl(NewFirmwareForm.AutoSwitching0.ComboBoxautoSwitchingVideoMapping2, Sub()
                                                                                                               NewFirmwareForm.AutoSwitching0.ComboBoxautoSwitchingVideoMapping2.SelectedIndex = value1
                                                                                                           End Sub)

                    End If

                End If
            End If


        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs updateAction on the thread that owns the control. Off that thread, Invoke blocks the
    ''' caller until the action has run and rethrows any exception it raises; on that thread, the
    ''' action runs at once. Either way, the caller sees control exceptions in its own Catch.
    ''' </summary>
    Public Sub SafeUpdateControl(control As Control, updateAction As Action)
        If control.InvokeRequired Then
            control.Invoke(New MethodInvoker(Sub() updateAction()))
        Else
            updateAction()
        End If
    End Sub

    Private Sub ButtonMacros_Click(sender As Object, e As EventArgs) Handles ButtonMacros.Click
        ' Does nothing until connected is set. The macros window is reused while open; once it is
        ' closed and disposed, a new one is built and its JsonSenderAction is pointed at JSONSend
        ' again.
        If connected Then
            If macrosForm Is Nothing OrElse macrosForm.IsDisposed Then
                macrosForm = New Macros()
                macrosForm.JsonSenderAction = AddressOf JSONSend
            End If
            ' The current macroList, filled by StoreMacroInfo, is passed on every click, including
            ' when the window is already open.
            macrosForm.PopulateMacros(macroList)
            ' Show, BringToFront and Activate together bring an already open window forward and
            ' give it focus.
            macrosForm.Show()
            macrosForm.BringToFront()
            macrosForm.Activate()
        End If
    End Sub

    ''' <summary>
    ''' Builds one MacroEntry from a positional reply: element 0 is the index, element 1 the name,
    ''' and optional element 2 extra text. Wrong kinds fall back to defaults: [3,"Intro"] gives
    ''' index 3, name Intro and empty extra, while ["x",5] gives index -1 and an empty name. Fewer
    ''' than two elements add nothing.
    ''' </summary>
    Private Sub StoreMacroInfo(data As GoStreamData)
        If data.value IsNot Nothing AndAlso data.value.Count >= 2 Then
            Dim macroIndex As Integer = -1
            If data.value(0).ValueKind = JsonValueKind.Number Then
                ' GetInt32 still throws for a number with a fraction, and ProcessJsonData's Catch
                ' drops the reply before anything is added.
                macroIndex = data.value(0).GetInt32()
            End If

            Dim macroName As String = String.Empty
            If data.value(1).ValueKind = JsonValueKind.String Then
                macroName = data.value(1).GetString()
            End If

            Dim extraInfo As String = String.Empty
            If data.value.Count > 2 AndAlso data.value(2).ValueKind = JsonValueKind.String Then
                extraInfo = data.value(2).GetString()
            End If

            Dim entry As New MacroEntry With {.Index = macroIndex, .Name = macroName, .ExtraInfo = extraInfo}
            ' macroList is shared with ButtonMacros_Click, and this runs on whatever thread called
            ' ProcessPacket, since ProcessJsonData does not marshal this call.
            macroList.Add(entry)
        End If
    End Sub

    Private Sub PrevButtonColor(index As Integer)
        ' The method first hops to the UI thread, then restores the base image on the last
        ' highlighted button and sets the preview image on the new one; activePrevButton is the
        ' only state carried between calls.
        If Me.InvokeRequired Then
            Me.Invoke(New Action(Of Integer)(AddressOf PrevButtonColor), index)
            Return
        End If

        ' The old button is reset before the range check, so an out-of-range index leaves no
        ' button highlighted while activePrevButton still points at the reset one.
        If activePrevButton IsNot Nothing Then
            activePrevButton.BackgroundImage = My.Resources.button_alap
            activePrevButton.BackgroundImageLayout = ImageLayout.Stretch
        End If

        ' ProcessJsonData already limits the index to 0 to 7; this check also covers a
        ' ButtonpvwIndex array that holds fewer buttons.
        If index >= 0 AndAlso index < ButtonpvwIndex.Length Then
            activePrevButton = ButtonpvwIndex(index)
            activePrevButton.BackgroundImage = My.Resources.button_preview
            activePrevButton.BackgroundImageLayout = ImageLayout.Stretch
        End If
    End Sub

End Class
