' Filters and commits keystrokes for the channel form's rich text boxes in one shared handler that
' branches on the sender's name. The decode tone and duration boxes accept digits and a point. The
' unit and call boxes accept the character set of the checked signalling mode. The receive
' frequency box passes keys to EnterFreq and resets the table combos. Any other box accepts digits
' only. Enter blocks the key, turns a lone line break into "0", sets MaxLength from MyLength and
' runs rtb_Leave. Escape restores OldValue.
Partial Friend Class frmConvChnl
    Inherits System.Windows.Forms.Form

    Private Sub rtb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtbPriUnit.KeyPress, rtbGrpCall.KeyPress, rtbAllCall.KeyPress, rtbDecodeAllCallTone.KeyPress, rtbDecodeAllCallDur.KeyPress, rtbDecode1stTone.KeyPress, rtbDecode1stDur.KeyPress, rtbDecode2ndTone.KeyPress, rtbDecode2ndDur.KeyPress, rtbRxFreq.KeyPress, rtbResetTime.KeyPress
        Select Case sender.name
            Case Is = "rtbDecodeAllCallTone", "rtbDecodeAllCallDur", "rtbDecode1stTone", "rtbDecode2ndTone", "rtbDecode1stDur", "rtbDecode2ndDur"

                Select Case Asc(e.KeyChar)
                    Case Keys.Enter
                        e.Handled = True
                        ' If the box holds only a carriage return or line feed, it is committed as
                        ' "0" instead.
                        If sender.text = vbCr Or sender.text = vbLf Then
                            sender.text = "0"
                        End If
                        e.KeyChar = Chr(0)
                        sender.MaxLength = MyLength
                        rtb_Leave(sender, New System.EventArgs)
                        ' OldValue is stored only after rtb_Leave has run, so a later Escape
                        ' restores the committed text.
                        OldValue = sender.text
                    Case Keys.Escape
                        sender.text = OldValue
                    Case Keys.Back
                    Case Else
                        ' InStr returns 0 when the key is not in the list, so "A" is blocked and
                        ' "5" is kept.
                        If InStr("0123456789.", e.KeyChar) = 0 Then
                            e.Handled = True
                        End If
                        e.KeyChar = UCase(e.KeyChar)
                End Select

                sender.SelectionAlignment = HorizontalAlignment.Center
            Case Is = "rtbPriUnit", "rtbGrpCall", "rtbAllCall"


                Select Case Asc(e.KeyChar)
                    Case Keys.Enter
                        e.Handled = True
                        If sender.text = vbCr Or sender.text = vbLf Then
                            sender.text = "0"
                        End If
                        e.KeyChar = Chr(0)
                        sender.MaxLength = MyLength
                        rtb_Leave(sender, New System.EventArgs)
                        OldValue = sender.text
                    Case Keys.Escape
                        sender.text = OldValue
                    Case Keys.Back
                    Case Else
                        ' The key is uppercased before checking, so a typed "a" matches "A" and is
                        ' accepted as "A".
                        e.KeyChar = UCase(e.KeyChar)
                        ' DTMF also allows * and #, while Selcall does not. If neither option is
                        ' checked, any key passes.
                        If rbDTMF.Checked = True Then
                            If InStr("0123456789ABCD*#", e.KeyChar) = 0 Then
                                e.Handled = True
                            End If
                        End If
                        If rbSelcall.Checked = True Then
                            If InStr("0123456789ABCD", e.KeyChar) = 0 Then
                                e.Handled = True
                            End If
                        End If
                End Select

                sender.SelectionAlignment = HorizontalAlignment.Center
            Case "rtbRxFreq"
                ' The key code is captured before EnterFreq runs, so the Enter test and the
                ' restore below use the key as typed.
                Dim lngInputEntered As Short = Asc(e.KeyChar)
                If cmbTableSelection.Text = "none" Then
                    cmbTableSelection.Items.RemoveAt(5)
                End If
                ' Any key while a table other than index 0 is chosen, or while the box is empty,
                ' switches to manual entry.
                If cmbRxFrqTable.SelectedIndex <> 0 Or sender.text = "" Then
                    cmbRxFrqTable.SelectedIndex = 0
                    cmbRxFrqTable.Enabled = False
                    cmbTableSelection.SelectedIndex = 5
                End If
                EnterFreq(e, sender)
                If lngInputEntered = Keys.Enter Then
                    lngInputEntered = 0
                End If
                ' This overwrites any KeyChar change EnterFreq made. Typing "7" (code 55) ends as
                ' "7", while Enter ends as Chr(0) and is marked handled.
                e.KeyChar = Chr(lngInputEntered)

                If lngInputEntered = 0 Then
                    e.Handled = True
                End If
            Case Else
                Select Case Asc(e.KeyChar)
                    Case Is = Keys.Enter
                        e.Handled = True
                        If sender.text = vbCr Or sender.text = vbLf Then
                            sender.text = "0"
                        End If
                        ' Unlike the other branches, Enter here does not update OldValue.
                        e.KeyChar = Chr(0)
                        sender.MaxLength = MyLength
                        rtb_Leave(sender, New System.EventArgs)
                    Case Is = Keys.Escape
                        sender.text = OldValue
                    Case Is = Keys.Back
                    Case Else
                        ' Char.IsDigit rejects the decimal point, so these boxes take whole
                        ' numbers only.
                        If Char.IsDigit(e.KeyChar) = False Then
                            e.Handled = True
                        End If
                End Select
                sender.SelectionAlignment = HorizontalAlignment.Center
        End Select
    End Sub

End Class
