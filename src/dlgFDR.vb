Public Class dlgFDR

    ''' <summary>
    ''' Writes the SAS settings file from Form1's values and the false discovery rate, then starts
    ''' the outlier detection script. A rate outside 0 to 1 leaves the dialog open.
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        If Not IsNumeric(TextBox1.Text) Then
            MsgBox("False discovery rate should be a number between 0 and 1")
        ElseIf CSng(TextBox1.Text) < 0 Or CSng(TextBox1.Text) > 1 Then
            MsgBox("False discovery rate should be a number between 0 and 1")
        Else
            IO.Directory.CreateDirectory(Form1.Label1.Text)
            Dim fs As New IO.StreamWriter("C:\CotQuestG\SAS Scripts\out.txt")
            fs.WriteLine("data cotdata;")
            fs.WriteLine("infile '" & Form1.TextBox2.Text & "';")
            fs.WriteLine("input ssDNA Cot;")
            ' HAP writes cgc = 1 and S1 nuclease writes cgc = 0.44, as in Form1.
            If Form1.RadioButton1.Checked Then
                fs.WriteLine("%let cgc = 1;")
            Else
                fs.WriteLine("%let cgc = 0.44;")
            End If
            If Not Form1.CheckBox1.Checked Then
                fs.WriteLine("%let G = " & Form1.Label10.Text.Replace(" bp", "") & ";")
            End If
            fs.WriteLine("%let fdr = " & TextBox1.Text & ";")
            fs.WriteLine("%let path = " & Form1.Label1.Text & ";")
            fs.WriteLine("%let organism = %nrstr(" & System.Text.RegularExpressions.Regex.Replace(Form1.TextBox1.Text, "[%'""()]", "%$0") & ");")
            fs.WriteLine("%let file = " & Form1.TextBox2.Text & ";")
            fs.WriteLine("run;")
            fs.Close()
            Dim dlg As New dlgRunningMan
            dlg.Caller = "OutlierDetection"
            dlg.ShowDialog()
            System.Diagnostics.Process.Start("C:\CotQuestG\SAS Scripts\GUI_outlier_detection.sas")
            Me.Close()
        End If
    End Sub

End Class
