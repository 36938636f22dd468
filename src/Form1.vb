' Collects the inputs for a Cot analysis, checks them, and writes them as SAS %let statements to a
' fixed parameter file. It then writes a Report.htm index into the output folder, shows a progress
' dialog and launches one of two SAS scripts. State is shared through controls: Label1 holds the
' output folder, TextBox2 the input file, Label10 the genome size in bp and CheckBox1 the choice
' between the two analyses. UpdateBP keeps Label10 in step with TextBox3 and ComboBox2, so Button3
' and Button4 only read the finished label.
Imports System.IO

Imports Scripting
Public Class Form1

    ''' <summary>
    ''' The welcome dialog is modal, so the rest of this handler waits until it closes. Setting
    ''' SelectedIndex to 0 raises ComboBox2_SelectedIndexChanged, which runs UpdateBP with a
    ''' multiplier of 1.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dlg As New dlgWelcome
        dlg.ShowDialog()
        ComboBox2.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The dialog is shown modally and its result is not read here.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim dlgdata As New dlgCreateData
        dlgdata.ShowDialog()

    End Sub

    ''' <summary>
    ''' FileName is cleared first so that a cancelled dialog leaves it "", because the ShowDialog
    ''' result is never checked. On cancel TextBox2 keeps its earlier value. FilterIndex 1 makes
    ''' *.cot the first filter shown.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        OpenFileDialog1.InitialDirectory = System.Windows.Forms.Application.StartupPath
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.Filter = "cot (*.cot)|*.cot|txt (*.txt)|*.txt"
        OpenFileDialog1.FilterIndex = 1

        OpenFileDialog1.ShowDialog()
        If OpenFileDialog1.FileName = "" Then
            MsgBox("Data file was not selected.")
        Else
            TextBox2.Text = OpenFileDialog1.FileName
        End If
    End Sub


    ''' <summary>
    ''' Clearing CheckBox1 raises CheckBox1_CheckedChanged, which re-enables TextBox3 and empties
    ''' it.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        CheckBox1.Checked = False
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Label10 holds text such as "5000 bp". Removing " bp" leaves "5000", which passes
        ' IsNumeric, while "Invalid entry" and "" fail. The genome size is only required when
        ' CheckBox1 is unchecked. The checks run in order: size, then folder, then input file.
        If Not IsNumeric(Label10.Text.Replace(" bp", "")) And CheckBox1.Checked = False Then
            MsgBox("Genome size is in incorrect format. Please enter an integer number of base pairs.")
        ElseIf Label1.Text.Length = 0 Then
            MsgBox("Please enter output folder name")
        ElseIf TextBox2.Text.Length = 0 Then
            MsgBox("Please select input file")
        Else
            Dim dlg As New dlgFDR
            dlg.ShowDialog()
        End If
    End Sub

    ''' <summary>
    ''' Writes a one-component index page whose relative links point into OneComponentReportFiles
    ''' under the Label1 folder. Constructing the StreamWriter from a path creates Report.htm or
    ''' overwrites an existing one.
    ''' </summary>
    Private Sub OneComponentReportHTML()
        Dim sw As New StreamWriter(Label1.Text & "\Report.htm")
        Dim str As String
        str = "<html><head><style type='text/css'>h3{page-break-after:auto; font-size:15.0pt; font-family:Verdana;"
        str &= " color:#4A0022; font-weight:normal; text-transform:uppercase;" & vbTab & "text-align:center;}"
        str &= " h5{font-size:12.0pt; font-family:Verdana; color:navy; font-weight:600;" & vbTab & "text-transform:uppercase;}"
        str &= " a:link, span.MsoHyperlink{font-family:Verdana;color:#4A0022;text-decoration:underline;font-size:11.0pt;font-weight:normal;text-transform:uppercase;}"
        str &= " a:visited, span.MsoHyperlinkFollowed{font-family:Verdana;color:#4A0022;text-decoration:underline;font-size:11.0pt;font-weight:normal;text-transform:uppercase;}"
        str &= " a:hover{background-color:#4A0022;color:White;}"
        str &= "td.hdr{background-color:#4A0022;color:White;font-family:Verdana;font-size:11.0pt;font-weight:600;text-transform:uppercase;}</style>"
        str &= "</head><body><h3>CotQuest Report</h3><iframe src='OneComponentReportFiles/Summary.htm' frameborder=no scrolling=no width=100%></iframe><img src='OneComponentReportFiles/CotGraph.gif' /><table cellpadding=5 cellspacing=10 width=100%><tr><td><a href='OneComponentReportFiles/Parameters.htm'>Parameter Estimates</a></td><td><a href='OneComponentReportFiles/Statistics.htm'>Statistics</a></td>"
        str &= "<td colspan=2><a href='OneComponentReportFiles/GraphPoints.htm'>Cot Graph Points</a></td><td><a href='OneComponentReportFiles/ResPlots1.htm'>Residual Plots</a></td><td><a href='OneComponentReportFiles/Res1.htm'>Residuals</a></td></tr></table></body></html>"
        sw.WriteLine(str)
        sw.Close()
    End Sub


    ''' <summary>
    ''' Builds the index used when CheckBox1 is unchecked. For each of Models 1–4 it links the
    ''' residual plots and residuals twice: once for the plain fit and once for the fit with the
    ''' lowest k fixed. Graphs, parameters and statistics get the same pair of links. The style
    ''' block is repeated word for word in all three report writers.
    ''' </summary>
    Private Sub ReportHTML()
        Dim sw As New StreamWriter(Label1.Text & "\Report.htm")
        Dim str As String
        str = "<html><head><style type='text/css'>h3{page-break-after:auto; font-size:15.0pt; font-family:Verdana;"
        str &= " color:#4A0022; font-weight:normal; text-transform:uppercase;" & vbTab & "text-align:center;}"
        str &= " h5{font-size:12.0pt; font-family:Verdana; color:navy; font-weight:600;" & vbTab & "text-transform:uppercase;}"
        str &= " a:link, span.MsoHyperlink{font-family:Verdana;color:#4A0022;text-decoration:underline;font-size:11.0pt;font-weight:normal;text-transform:uppercase;}"
        str &= " a:visited, span.MsoHyperlinkFollowed{font-family:Verdana;color:#4A0022;text-decoration:underline;font-size:11.0pt;font-weight:normal;text-transform:uppercase;}"
        str &= " a:hover{background-color:#4A0022;color:White;}"
        str &= "td.hdr{background-color:#4A0022;color:White;font-family:Verdana;font-size:11.0pt;font-weight:600;text-transform:uppercase;}</style>"
        str &= "</head><body><h3>CotQuest Report</h3><iframe src='ReportFiles/Date.htm' height=50 marginheight=0 frameborder=no scrolling=no width=100%></iframe><h5>Summary</h5><table cellpadding=5 cellspacing=10><tr><td><a href='ReportFiles/Summary.htm'>Cot Analysis Summary</a></td></tr>"
        str &= "</table><br><h5>Analysis of Residuals</h5><table><tr><td><table cellpadding=5 cellspacing=10><tr><td Class=hdr>Model 1<td><td><a href='ReportFiles/ResPlots1.htm'>Residual Plots</a></td>"
        str &= "<td><a href='ReportFiles/Res1.htm'>Residuals</a></td><td><a href='ReportFiles/ResPlots1Fix.htm'>Residual Plots (lowest k fixed)</a></td><td><a href='ReportFiles/Res1Fix.htm'>Residuals (lowest k fixed)</a></td></tr><tr><td Class=hdr>Model 2<td><td><a href='ReportFiles/ResPlots2.htm'>Residual Plots</a></td>"
        str &= "<td><a href='ReportFiles/Res2.htm'>Residuals</a></td><td><a href='ReportFiles/ResPlots2Fix.htm'>Residual Plots (lowest k fixed)</a></td><td><a href='ReportFiles/Res2Fix.htm'>Residuals (lowest k fixed)</a></td>"
        str &= "</tr><tr><td Class=hdr>Model 3<td><td><a href='ReportFiles/ResPlots3.htm'>Residual Plots</a></td><td><a href='ReportFiles/Res3.htm'>Residuals</a></td><td><a href='ReportFiles/ResPlots3Fix.htm'>Residual Plots (lowest k fixed)</a></td>"
        str &= "<td><a href='ReportFiles/Res3Fix.htm'>Residuals (lowest k fixed)</a></td></tr><tr><td Class=hdr>Model 4<td><td><a href='ReportFiles/ResPlots4.htm'>Residual Plots</a></td><td><a href='ReportFiles/Res4.htm'>Residuals</a></td>"
        str &= "<td><a href='ReportFiles/ResPlots4Fix.htm'>Residual Plots (lowest k fixed)</a></td><td><a href='ReportFiles/Res4Fix.htm'>Residuals (lowest k fixed)</a></td></tr></table><br><br><h5>Cot Graphs</h5>"
        str &= "<table cellpadding=10><tr><td><a href='ReportFiles/CotGraphs.htm'>Cot Graphs</a></td><td><a href='ReportFiles/CotGraphsFix.htm'>Cot Graphs with Lowest k Fixed</a></td></tr><tr><td><a href='ReportFiles/Parameters.htm'>Parameter Estimates</a></td>"
        str &= "<td><a href='ReportFiles/ParametersFix.htm'>Parameter Estimates of models with Lowest k Fixed</a></td></tr><tr><td><a href='ReportFiles/Statistics.htm'>Statistics</a></td><td><a href='ReportFiles/StatisticsFix.htm'>Statistics of models with lowest k fixed</a></td>"
        str &= "</tr><tr><td colspan=2><a href='ReportFiles/GraphPoints.htm'>Cot Graph Points</a></td></tr></table></body></html>"
        sw.WriteLine(str)
        sw.Close()
    End Sub

    ''' <summary>
    ''' Builds the index used when CheckBox1 is checked. It has the same layout as ReportHTML but
    ''' only the links without the "Fix" suffix, which matches the k_not_fixed script launched in
    ''' Button4_Click.
    ''' </summary>
    Private Sub ReportHtmlNonFixed()
        Dim sw As New StreamWriter(Label1.Text & "\Report.htm")
        Dim str As String
        str = "<html><head><style type='text/css'>h3{page-break-after:auto; font-size:15.0pt; font-family:Verdana;"
        str &= " color:#4A0022; font-weight:normal; text-transform:uppercase;" & vbTab & "text-align:center;}"
        str &= " h5{font-size:12.0pt; font-family:Verdana; color:navy; font-weight:600;" & vbTab & "text-transform:uppercase;}"
        str &= " a:link, span.MsoHyperlink{font-family:Verdana;color:#4A0022;text-decoration:underline;font-size:11.0pt;font-weight:normal;text-transform:uppercase;}"
        str &= " a:visited, span.MsoHyperlinkFollowed{font-family:Verdana;color:#4A0022;text-decoration:underline;font-size:11.0pt;font-weight:normal;text-transform:uppercase;}"
        str &= " a:hover{background-color:#4A0022;color:White;}"
        str &= "td.hdr{background-color:#4A0022;color:White;font-family:Verdana;font-size:11.0pt;font-weight:600;text-transform:uppercase;}</style>"
        str &= "</head><body><h3>CotQuest Report</h3><iframe src='ReportFiles/Date.htm' height=50 marginheight=0 frameborder=no scrolling=no width=100%></iframe><h5>Summary</h5><table cellpadding=5 cellspacing=10><tr><td><a href='ReportFiles/Summary.htm'>Cot Analysis Summary</a></td></tr>"
        str &= "</table><br><h5>Analysis of Residuals</h5><table><tr><td><table cellpadding=5 cellspacing=10>"
        str &= "<tr><td Class=hdr>Model 1<td><td><a href='ReportFiles/ResPlots1.htm'>Residual Plots</a></td><td><a href='ReportFiles/Res1.htm'>Residuals</a></td></tr><tr><td Class=hdr>Model 2<td><td><a href='ReportFiles/ResPlots2.htm'>Residual Plots</a></td>"
        str &= "<td><a href='ReportFiles/Res2.htm'>Residuals</a></td></tr><tr><td Class=hdr>Model 3<td><td><a href='ReportFiles/ResPlots3.htm'>Residual Plots</a></td><td><a href='ReportFiles/Res3.htm'>Residuals</a></td></tr><tr><td Class=hdr>Model 4<td>"
        str &= "<td><a href='ReportFiles/ResPlots4.htm'>Residual Plots</a></td><td><a href='ReportFiles/Res4.htm'>Residuals</a></td></tr></table><br><br><h5>Cot Graphs</h5><table cellpadding=10><tr><td><a href='ReportFiles/CotGraphs.htm'>Cot Graphs</a></td>"
        str &= "</tr><tr><td><a href='ReportFiles/Parameters.htm'>Parameter Estimates</a></td></tr><tr><td><a href='ReportFiles/Statistics.htm'>Statistics</a></td></tr><tr><td colspan=2><a href='ReportFiles/GraphPoints.htm'>Cot Graph Points</a></td></tr></table></body></html>"
        sw.WriteLine(str)
        sw.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' Uses the same validation chain as Button3_Click.
        If Not IsNumeric(Label10.Text.Replace(" bp", "")) And CheckBox1.Checked = False Then
            MsgBox("Genome size is in incorrect format. Please enter an integer number of base pairs.")

        ElseIf Label1.Text.Length = 0 Then
            MsgBox("Please enter output folder name")
        ElseIf TextBox2.Text.Length = 0 Then
            MsgBox("Please select input file")
        Else
            ' The Scripting FileSystemObject only checks whether the folder exists.
            ' Directory.CreateDirectory also creates any missing parent folders.
            Dim fso As FileSystemObject
            fso = New Scripting.FileSystemObjectClass
            If fso.FolderExists(Label1.Text) = False Then
                IO.Directory.CreateDirectory(Label1.Text)
            End If
            ' CreateDirectory does nothing if ReportFiles already exists. Both folders are created
            ' before the overlap check, so they exist even when that check fails.
            IO.Directory.CreateDirectory(Label1.Text & "\ReportFiles")
            ' The overlap must parse as a number in the closed range 0 to 1. For example, "0.2"
            ' and "1" pass, while "1.5" and "abc" fail.
            If Not IsNumeric(TextBox4.Text) Then
                MsgBox("Permissible component overlap should be a number between 0 and 1")
            ElseIf CSng(TextBox4.Text) < 0 Or CSng(TextBox4.Text) > 1 Then
                MsgBox("Permissible component overlap should be a number between 0 and 1")
            Else
                ' The parameter file goes to a fixed path next to the SAS scripts started at the
                ' end of this handler, and each run overwrites it.
                Dim fs As New System.IO.StreamWriter("C:\CotQuestG\SAS Scripts\out.txt")
                Dim s As String
                s = "data cotdata;"
                fs.WriteLine(s)
                ' The input path is wrapped in single quotes to form the SAS infile statement.
                s = "infile '" & TextBox2.Text & "';"
                fs.WriteLine(s)
                s = "input ssDNA Cot;"
                fs.WriteLine(s)
                Dim cgc As String
                ' The first radio button writes cgc as 1; any other selection writes 0.44.
                If RadioButton1.Checked = True Then
                    cgc = "1"
                Else
                    cgc = "0.44"
                End If
                s = "%let cgc = " & cgc & ";"
                fs.WriteLine(s)
                If RadioButton3.Checked = True Then
                    s = "%let alg = marquardt;"
                Else
                    s = "%let alg = gauss;"
                End If
                fs.WriteLine(s)
                ' G and kfixed are only written when CheckBox1 is unchecked, because only the
                ' fixed-lowest-k script is run in that case. SAS computes kfixed with %sysevalf.
                ' For example, G = 5000000 gives 1020628.74 / 5000000 ≈ 0.2041.
                If Not CheckBox1.Checked Then
                    ' Label10 was already checked as numeric above, so removing " bp" leaves a
                    ' plain integer.
                    s = "%let G = " & Label10.Text.Replace(" bp", "") & ";"
                    fs.WriteLine(s)
                    s = "%let kfixed = %sysevalf(1020628.74/&G);"
                    fs.WriteLine(s)
                End If
                ' The overlap fraction is written exactly as typed, for example "0.25".
                s = "%let permis_fraction_overlap = " & TextBox4.Text & ";"
                fs.WriteLine(s)
                s = "%let path = " & Label1.Text & ";"
                fs.WriteLine(s)
                ' %nrstr keeps a ; & or % in the name as text, and a % before each % ' " ( or ) marks it.
                s = "%let organism = %nrstr(" & System.Text.RegularExpressions.Regex.Replace(TextBox1.Text, "[%'""()]", "%$0") & ");"
                fs.WriteLine(s)
                s = "%let file = " & TextBox2.Text & ";"
                fs.WriteLine(s)
                s = "run;"
                fs.WriteLine(s)
                fs.Close()
                ' Report.htm is written before the analysis runs, and the variant chosen matches
                ' the script launched below.
                If CheckBox1.Checked Then
                    ReportHtmlNonFixed()
                Else
                    ReportHTML()
                End If
                ' The script is only started after the modal dialog closes. Process.Start on a
                ' .sas file opens it with whatever program Windows associates with that extension.
                Dim dlg As New dlgRunningMan
                dlg.Caller = "CotAnalysis"
                dlg.ShowDialog()
                If CheckBox1.Checked Then
                    System.Diagnostics.Process.Start("C:\CotQuestG\SAS Scripts\GUI_cot_analysis_k_not_fixed.sas")
                Else
                    System.Diagnostics.Process.Start("C:\CotQuestG\SAS Scripts\GUI_cot_analysis_Fixed_Lowest_k.sas")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Setting TextBox3.Text raises TextChanged, so UpdateBP runs on both branches. Both "Not
    ''' required" and "" clear Label10.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked Then
            TextBox3.Enabled = False
            TextBox3.Text = "Not required"
        Else
            TextBox3.Enabled = True
            TextBox3.Text = ""
        End If
    End Sub


    Private Sub TextBox3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox3.TextChanged
        UpdateBP()
    End Sub

    ''' <summary>
    ''' Turns TextBox3's amount and ComboBox2's unit into a whole number of base pairs. For example,
    ''' 2.5 with index 2 gives 2.5 × 1000000 = "2500000 bp". If no unit is selected, BPmult stays 0
    ''' and any positive entry shows "0 bp". The largest multiplier, 1000000000, still fits in an
    ''' Integer.
    ''' </summary>
    Private Sub UpdateBP()
        Dim BPmult As Integer
        Select Case ComboBox2.SelectedIndex
            Case 0 : BPmult = 1
            Case 1 : BPmult = 1000
            Case 2 : BPmult = 1000000
            Case 3 : BPmult = 1000000000
        End Select
        If IsNumeric(TextBox3.Text) Then
            If CDec(TextBox3.Text) > 0 Then
                ' The product is computed in Decimal and converted to Double only for Math.Round.
                ' Its default rounding sends halves to the even number, so 2.5 bp shows as "2 bp".
                Label10.Text = Math.Round(CDbl(CDec(TextBox3.Text) * BPmult), 0) & " bp"

            Else
                Label10.Text = "Invalid entry"
            End If
        Else
            Label10.Text = "Invalid entry"
        End If
        ' This runs last, so it overrides "Invalid entry". An empty box or the placeholder text
        ' leaves Label10 blank, which fails the size check in Button3 and Button4 unless CheckBox1
        ' is checked.
        If TextBox3.Text = "" Or TextBox3.Text = "Not required" Then
            Label10.Text = ""
        End If
    End Sub


    ''' <summary>
    ''' SelectedPath is read whatever button closes the dialog, so Cancel puts the preset
    ''' "c:\CotQuestG\Output\" into Label1.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        FolderBrowserDialog1.SelectedPath = "c:\CotQuestG\Output\"
        FolderBrowserDialog1.ShowDialog()
        Label1.Text = FolderBrowserDialog1.SelectedPath

    End Sub

    ''' <summary>
    ''' Changing the unit recomputes Label10 from the current TextBox3 text.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        UpdateBP()
    End Sub
End Class
