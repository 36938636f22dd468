Public Class dlgCreateData

    ''' <summary>
    ''' Writes the typed points as the analysis reads them with "input ssDNA Cot;": one point a line,
    ''' ssDNA then Cot separated by a tab, with no header line. Nothing is written unless every typed
    ''' value is a number and there is at least one point.
    ''' </summary>
    Private Sub Save_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Save_Button.Click
        Dim lines As New List(Of String)
        For Each row As System.Windows.Forms.DataGridViewRow In DataGridView1.Rows
            If Not row.IsNewRow Then
                If Not IsNumeric(row.Cells(0).Value) Or Not IsNumeric(row.Cells(1).Value) Then
                    MsgBox("ssDNA and Cot should be numbers")
                    Exit Sub
                End If
                lines.Add(row.Cells(0).Value & vbTab & row.Cells(1).Value)
            End If
        Next
        If lines.Count = 0 Then
            MsgBox("Please enter at least one ssDNA and Cot point")
        Else
            SaveFileDialog1.Filter = "cot (*.cot)|*.cot|txt (*.txt)|*.txt"
            If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                IO.File.WriteAllLines(SaveFileDialog1.FileName, lines)
                Me.Close()
            End If
        End If
    End Sub

End Class
