Friend Class frmReadOnlyHidden
	Inherits System.Windows.Forms.Form
	Public Sub ViewROHData()
		Show()
		LoadROHData()
		Text = " Radio Information"
		lblModel.Text = "Model:  " & ModelDescription
		lblCustID.Text = "Customer ID:  " & RadioData.UserPrefs.EECust
	End Sub
    Private Function CommitROHData() As Boolean
        On Error GoTo CommitROHDataError

        ' A password LoadROHData kept hidden stays as it is unless a new one is typed. A failure
        ' after this line leaves the new password written while the finger code stays unchanged.
        If rtbPw.Text <> "" Or RadioData.Hidden.Password = LastPW Then RadioData.Hidden.Password = Trim(rtbPw.Text)
        RadioData.Hidden.FINGER = Trim(rtbFinger.Text)
        CurrFingerCode = RadioData.Hidden.FINGER
        Return True
CommitROHDataError:
		Return False
    End Function
	Private Function LoadROHData() As Boolean
        Dim fwx As String
		If fwrev < 2 Then
            ' Below 2 the first character is replaced by "46", so an fwrev of 1.23 shows as 46.23.
            fwx = "46" & Mid(fwrev.ToString(), 2)
            lblFWRev.Text = "Firmware Version:  " & FormatNumber(fwx, 2)
        Else
            lblFWRev.Text = "Firmware Version:  " & FormatNumber(fwrev, 2)
        End If

        lblVHFMaxFreq.Text = "VHF Maximum Frequency:  " & freqToStr(RadioData.ReadOnlys.VHFRADFRQH, True) & " MHz"
		lblVHFMinFreq.Text = "VHF Minimum Frequency:  " & freqToStr(RadioData.ReadOnlys.VHFRADFRQL, True) & " MHz"
        lblVHFAlignFreq.Text = "VHF Alignment Frequency:  " & freqToStr(RadioData.ReadOnlys.VHFALGNFREQ, True) & " MHz"
        lblUHFMaxFreq.Text = "UHF Maximum Frequency:  " & freqToStr(RadioData.ReadOnlys.UHFRADFRQH, False) & " MHz"
        lblUHFMinFreq.Text = "UHF Minimum Frequency:  " & freqToStr(RadioData.ReadOnlys.UHFRADFRQL, False) & " MHz"
        lblUHFAlignFreq.Text = "UHF Alignment Frequency:  " & freqToStr(RadioData.ReadOnlys.UHFALGNFREQ, False) & " MHz"

        ' The year is padded to two digits after a fixed "20", so a year of 7 shows as 07.
        lblEEDOM.Text = "Date of Manufacture:  20" & Strings.Right("0" & RadioData.ReadOnlys.EEDOMYR, 2) & " week " & RadioData.ReadOnlys.EEDOMWK

        lblPCBSernNum.Text = "PCB Serial Number:  " & RadioData.ReadOnlys.PCBSerNum
        lblCaseSernNum.Text = "Case Serial Number:  " & RadioData.ReadOnlys.CaseSerNum

		rtbFinger.Text = RadioData.Hidden.FINGER

        Dim baseDate As Date
		Try
            baseDate = FrmtBasedate()
            ' EEDLFW is a day count added to the base date. Any conversion failure shows "Not
            ' Available".
            lblDLFW.Text = Date.FromOADate(CDbl(RadioData.Hidden.EEDLFW) + baseDate.ToOADate())
		Catch ex As Exception
			lblDLFW.Text = "Not Available"
		End Try

        ' The stored password is shown only when it matches LastPW. Otherwise the box starts
        ' blank, and OK then keeps the stored password unless a new one is typed.
        If RadioData.Hidden.Password = LastPW Then
            rtbPw.Text = RadioData.Hidden.Password
        Else
            rtbPw.Text = ""
        End If
        Return True
    End Function
	Private Sub cmdDone_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdDone.Click
		If Not CommitROHData() Then
			MsgBox("Error saving form data...", MsgBoxStyle.Critical, "Form System Error")
        End If

        Dispose()
    End Sub

	''' <summary>
	''' Closing by any route other than OK disposes without calling CommitROHData, so edits are kept
	''' only through OK.
	''' </summary>
	Private Sub frmReadOnlyHidden_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
		Dispose()
	End Sub

    Private Sub frmReadOnlyHidden_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		Dim text1 As String

		text1 = "The initials of the person that programmed the radio can be entered in this field."
		ToolTip1.SetToolTip(rtbFinger, text1)

		text1 = "Sets the password for future reading of the radio. (9 character maximum)."
		ToolTip1.SetToolTip(rtbPw, text1)

        ViewROHData()
    End Sub

	Private Sub rtb_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbFinger.Enter, rtbPw.Enter
		'store max length setting AND last entry in two vars
		MyLength = sender.MaxLength
		OldValue = sender.Text
	End Sub

	Private Sub rtb_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbFinger.KeyDown, rtbPw.KeyDown
		MyLength = sender.MaxLength
		If e.KeyCode = System.Windows.Forms.Keys.Return Then
			' Shrinking MaxLength to the current length stops Return from inserting a line break.
			' KeyPress then restores MyLength.
			sender.MaxLength = sender.TextLength
		End If
    End Sub

	Private Sub rtb_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles rtbFinger.KeyPress, rtbPw.KeyPress

		Select Case e.KeyChar
			Case Chr(KeyAscii_Enum.BACKSPACE)
				'Do nothing, this is handled automatically
			Case Chr(KeyAscii_Enum.ESCAPE)
				'Reset to last entry
				sender.text = OldValue
			Case Chr(KeyAscii_Enum.RETURN)
				e.Handled = True
				'If only <cr> entered, then set to ""
				If sender.text = vbCr Or sender.text = vbLf Then sender.text = ""
				e.KeyChar = ""
				'restore original max length setting
				sender.MaxLength = MyLength
				rtb_Leave(sender, New System.EventArgs())
				'refresh old value
				OldValue = sender.text
		End Select
    End Sub

	Private Sub rtb_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbFinger.Leave, rtbPw.Leave
		If MyLength <> 0 Then
			'restore original max length setting
			sender.MaxLength = MyLength
		End If

		'refresh old value
		OldValue = sender.text
    End Sub
    Private Sub frmReadOnlyHidden_KeyDown(ByVal Sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyValue = Keys.F1 Then
            ' MURS is checked first, so a radio with both flags set opens the Q series entry.
            If MURS Then
                frmMain.tsmQ_Series.PerformClick()
            ElseIf NXDN_model Then
                frmMain.tsmNXDN_Series.PerformClick()
            Else
                frmMain.tsmQ_Series.PerformClick()
            End If
        ElseIf e.Alt And e.KeyValue = Keys.F4 Then    'Alt-F4 to close form
            Me.Close()
        End If
    End Sub
End Class
