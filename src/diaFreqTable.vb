''' <summary>
''' Dialog that lists the radio frequency table read-only. On load, each index up to N_Table_Freqs
''' becomes one grid row, built from RadioData.FreqTable and RadioData.BWTable, and the grid is then
''' widened to fit its columns. OK closes the dialog with DialogResult.OK.
''' </summary>
Public Class diaFreqTable

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub diaFreqTable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Frequency Table Reference List"
        Call SetupFreqGrid()
    End Sub

    Private Sub SetupFreqGrid()
        Dim i As Integer
        Dim s As String
        Dim strc As Short
        Dim w As Integer
        Dim b, bw As String
        Dim tmpBnd As Boolean
        Dim ms As Single
        Dim m As Byte
        With dgvFreqTable
            .Rows.Clear()
            .RowCount = N_Table_Freqs
            For i = 0 To N_Table_Freqs - 1
                ms = RadioData.FreqTable(i)
                m = RadioData.BWTable(i)
                b = "" : bw = ""
                ' The text from dot_star_tag is split at its first space: the part before it
                ' becomes the row header and the rest goes into the first column.
                s = frmMain.dot_star_tag(ms, m, b, bw)
                strc = InStr(s, " ")
                .Rows(i).HeaderCell.Value = Strings.Left(s, strc - 1)
                .Rows(i).Cells(0).Value = Mid(s, strc + 1)
                ' Any non-zero bandwidth code is passed as True.
                tmpBnd = (RadioData.BWTable(i) <> 0)
                bw = BoolWideNarrow(tmpBnd)
                .Rows(i).Cells(1).Value = bw
            Next
            .SelectionMode = DataGridViewSelectionMode.FullRowSelect
            .MultiSelect = False
            ' Mono's GetColumnsWidth(Visible) counts no column, so the widths are added here.
            w = .Columns.Cast(Of DataGridViewColumn)().Sum(Function(c) c.Width)
            ' Above 11 rows the grid gets 20 extra pixels instead of 2, room for a vertical scroll
            ' bar; columns of 100 and 80 with 60-pixel row headers give 260 for 12 rows.
            If .RowCount > 11 Then
                .Width = w + 20 + .RowHeadersWidth
            Else
                .Width = w + 2 + .RowHeadersWidth
            End If
        End With
    End Sub

End Class
