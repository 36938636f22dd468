''' <summary>
''' One test for each job of the program, then the rules and error paths that the jobs rest on.
''' The program reaches its SAS settings file from the root folder, as it is started.
''' </summary>
Public Class JobTests
    Implements IDisposable

    ''' <summary>
    ''' The same absolute path that dlgFDR writes to; tests read it back line by line, or check that
    ''' it is absent after a refused input.
    ''' </summary>
    Const Settings As String = "C:\CotQuestG\SAS Scripts\out.txt"
    ''' <summary>
    ''' A random name under the temp folder that does not exist yet, so the tests see Cot Analysis
    ''' and Outlier Detection create it; Dispose removes it.
    ''' </summary>
    ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    ''' <summary>
    ''' GetTempFileName creates an empty file, so Data is a real file to choose as the data file,
    ''' and Data plus ".cot" is a free name beside it for Create.
    ''' </summary>
    ReadOnly Data As String = Path.GetTempFileName()

    Public Sub New()
        Environment.CurrentDirectory = "/"
        ' Each test starts with no settings file, so a refused click can be told apart by
        ' File.Exists(Settings) staying false.
        File.Delete(Settings)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Clearing the default instance makes the next Started build a new Form1, so no field
        ' values carry over from one test to the next.
        My.MyProject.Forms.Form1 = Nothing
        ' The delete is recursive because Cot Analysis leaves ReportFiles and Report.htm inside
        ' the folder.
        If Directory.Exists(Folder) Then Directory.Delete(Folder, True)
        File.Delete(Data)
        ' Only the Create test makes this file; File.Delete on a missing file in an existing
        ' folder raises no error.
        File.Delete(Data & ".cot")
    End Sub

    ''' <summary>Fills in an output folder that does not exist yet, a data file and 2.5 Mb.</summary>
    Function Ready() As Form1
        Dim main = Started()
        main.Label1.Text = Folder
        main.TextBox2.Text = Data
        main.TextBox1.Text = "Yeast"
        main.TextBox3.Text = "2.5"
        ' Index 2 is the unit that turns 2.5 into 2500000 bp, the 2.5 Mb of the summary, as the
        ' genome size test asserts.
        main.ComboBox2.SelectedIndex = 2
        Return main
    End Function

    ''' <summary>
    ''' The answer for the dlgRunningMan shown before SAS starts; pressing OK lets its ShowDialog
    ''' return so the click handler goes on.
    ''' </summary>
    Function Running(ByVal analysis As String) As Action(Of Form)
        Return Sub(f)
                   ' StartsWith, because the label goes on to name the output folder.
                   Assert.StartsWith(analysis & " is being started in SAS", CType(f, dlgRunningMan).Label1.Text)
                   Press("OK")(f)
               End Sub
    End Function

    <Fact>
    Sub Start_shows_the_modal_welcome_dialog_then_Form1_in_bp()
        ' Running the application with no arguments makes dlgWelcome the first modal window,
        ' answered below.
        Answering(Sub() My.MyProject.Application.Run(New String() {}),
                  Sub(f)
                      Assert.IsType(Of dlgWelcome)(f)
                      ' Runs once Form1 is first shown, after the welcome's OK; closing Form1 lets
                      ' Application.Run return, so the test ends.
                      AddHandler My.MyProject.Forms.Form1.Shown, Sub(main As Form1, e As EventArgs)
                                                                     main.Close()
                                                                     Assert.False(f.Visible)
                                                                     Assert.Equal("bp", main.ComboBox2.Text)
                                                                 End Sub
                      ' OK is pressed last so that the Shown handler is attached before Form1
                      ' appears.
                      Press("OK")(f)
                  End Sub)
    End Sub

    <Fact>
    Sub Output_folder_takes_the_chosen_folder()
        Dim main = Started()
        Answering(AddressOf main.Button5.PerformClick,
                  Sub(f)
                      Dim tree = f.Controls.OfType(Of TreeView).First()
                      ' Personal is looked for among the children of the tree's first root node.
                      tree.SelectedNode = tree.Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "Personal")
                      Press("OK")(f)
                  End Sub)
        Assert.Equal(Environment.GetFolderPath(Environment.SpecialFolder.Personal), main.Label1.Text)
    End Sub

    <Fact>
    Sub Find_takes_the_chosen_data_file_and_says_when_none_is_chosen()
        Dim main = Started()
        Answering(AddressOf main.Button1.PerformClick, Choosing(Data, "Open"))
        Assert.Equal(Data, main.TextBox2.Text)
        ' Cancel opens the message box as a second modal window, and TextBox2 keeps the file
        ' chosen before.
        Answering(AddressOf main.Button1.PerformClick, Press("Cancel"), Says("Data file was not selected."))
        Assert.Equal(Data, main.TextBox2.Text)
    End Sub

    <Fact>
    Sub Create_saves_the_typed_points_as_a_data_file()
        Dim main = Started()
        ' Saved beside Data so that Dispose deletes it.
        Dim saved = Data & ".cot"
        Answering(AddressOf main.Button2.PerformClick,
                  Sub(f)
                      Dim grid = CType(f, dlgCreateData).DataGridView1
                      grid.Rows.Add("0.95", "0.001")
                      grid.Rows.Add("0.5", "1.2")
                      grid.Rows.Add("0.1", "100")
                      ' Save opens a SaveFileDialog from inside dlgCreateData; Choosing answers it
                      ' as the next window in the queue.
                      Press("Save")(f)
                  End Sub,
                  Choosing(saved, "Save"))
        ' The values come back exactly as typed, joined by a tab, with no header line.
        Assert.Equal({"0.95" & vbTab & "0.001", "0.5" & vbTab & "1.2", "0.1" & vbTab & "100"}, File.ReadAllLines(saved))
    End Sub

    <Fact>
    Sub Create_data_refuses_a_value_that_is_not_a_number_and_an_empty_grid()
        Dim main = Started()
        Dim grid As DataGridView = Nothing
        Answering(AddressOf main.Button2.PerformClick,
                  Sub(f)
                      grid = CType(f, dlgCreateData).DataGridView1
                      ' An empty grid holds only its new row, so no line is collected and the
                      ' dialog stays open after the message.
                      Press("Save")(f)
                      grid.Rows.Add("0.9", "a")
                      ' "a" fails IsNumeric, so Save stops before any file dialog; the two Says
                      ' below follow the order of these presses.
                      Press("Save")(f)
                      Press("Cancel")(f)
                  End Sub,
                  Says("Please enter at least one ssDNA and Cot point"),
                  Says("ssDNA and Cot should be numbers"))
        ' The grid is hidden once Cancel has closed its dialog.
        Assert.False(grid.Visible)
    End Sub

    <Fact>
    Sub Genome_size_shows_in_bp_and_Unknown_disables_it()
        Dim main = Ready()
        Assert.Equal("2500000 bp", main.Label10.Text)
        ' Unknown clears Label10, which is why the settings then have no G line.
        main.CheckBox1.Checked = True
        Assert.False(main.TextBox3.Enabled)
        Assert.Equal("", main.Label10.Text)
    End Sub

    <Fact>
    Sub Genome_size_in_bp_for_each_unit_and_invalid_entries()
        Dim main = Started()
        ' Each triple is unit, typed size and expected label: "abc" and "0" are invalid, and an
        ' empty size gives an empty label.
        For Each unitAndBp In {({"bp", "1234", "1234 bp"}), ({"kb", "2.5", "2500 bp"}), ({"Gb", "2.5", "2500000000 bp"}),
                               ({"bp", "abc", "Invalid entry"}), ({"bp", "0", "Invalid entry"}), ({"bp", "", ""})}
            main.ComboBox2.Text = unitAndBp(0)
            main.TextBox3.Text = unitAndBp(1)
            Assert.Equal(unitAndBp(2), main.Label10.Text)
        Next
    End Sub

    <Fact>
    Sub Cot_Analysis_writes_the_settings_and_report_then_starts_SAS()
        Dim main = Ready()
        ' The only modal window is dlgRunningMan; any message box would take its answer and fail
        ' the test.
        Answering(AddressOf main.Button4.PerformClick, Running("Cot Analysis"))
        ' With Ready's defaults HAP gives cgc 1 and Marquardt gives alg, and G is Label10 without
        ' " bp", followed by the kfixed line that uses it.
        Assert.Equal({"data cotdata;", "infile '" & Data & "';", "input ssDNA Cot;", "%let cgc = 1;", "%let alg = marquardt;",
                      "%let G = 2500000;", "%let kfixed = %sysevalf(1020628.74/&G);", "%let permis_fraction_overlap = 0.5;",
                      "%let path = " & Folder & ";", "%let organism = %nrstr(Yeast);", "%let file = " & Data & ";", "run;"},
                     File.ReadAllLines(Settings))
        Assert.True(Directory.Exists(Path.Combine(Folder, "ReportFiles")))
        ' With a known size the report includes the lowest k fixed residuals.
        Assert.Contains("Residuals (lowest k fixed)", File.ReadAllText(Path.Combine(Folder, "Report.htm")))
    End Sub

    <Fact>
    Sub Cot_Analysis_with_S1_Gauss_Newton_and_unknown_size()
        Dim main = Ready()
        ' RadioButton2 is S1 nuclease, giving cgc 0.44; RadioButton4 selects the Gauss-Newton
        ' algorithm.
        main.RadioButton2.Checked = True
        main.RadioButton4.Checked = True
        main.CheckBox1.Checked = True
        Answering(AddressOf main.Button4.PerformClick, Running("Cot Analysis"))
        ' An unknown size drops both the G line and the kfixed line.
        Assert.Equal({"data cotdata;", "infile '" & Data & "';", "input ssDNA Cot;", "%let cgc = 0.44;", "%let alg = gauss;",
                      "%let permis_fraction_overlap = 0.5;", "%let path = " & Folder & ";", "%let organism = %nrstr(Yeast);",
                      "%let file = " & Data & ";", "run;"},
                     File.ReadAllLines(Settings))
        Dim report = File.ReadAllText(Path.Combine(Folder, "Report.htm"))
        Assert.Contains("Residuals", report)
        Assert.DoesNotContain("lowest k fixed", report)
    End Sub

    <Fact>
    Sub Cot_Analysis_checks_its_inputs()
        Dim main = Ready()
        ' One Action is reused, so each Answering presses the same Cot Analysis button.
        Dim click = New Action(AddressOf main.Button4.PerformClick)
        main.TextBox4.Text = "abc"
        Answering(click, Says("Permissible component overlap should be a number between 0 and 1"))
        main.TextBox4.Text = "1.5"
        Answering(click, Says("Permissible component overlap should be a number between 0 and 1"))
        ' Each newly broken field is checked before the ones broken earlier, so its message
        ' replaces theirs while they stay wrong.
        main.TextBox2.Text = ""
        Answering(click, Says("Please select input file"))
        main.Label1.Text = ""
        Answering(click, Says("Please enter output folder name"))
        main.TextBox3.Text = "abc"
        Answering(click, Says("Genome size is in incorrect format. Please enter an integer number of base pairs."))
        ' No refused click wrote any settings.
        Assert.False(File.Exists(Settings))
    End Sub

    <Fact>
    Sub Outlier_Detection_writes_the_settings_with_the_rate_and_starts_SAS()
        Dim main = Ready()
        ' dlgFDR keeps its default rate of 0.05 when OK is pressed, then shows dlgRunningMan.
        Answering(AddressOf main.Button3.PerformClick, Press("OK"), Running("Outlier Detection"))
        Assert.Equal({"data cotdata;", "infile '" & Data & "';", "input ssDNA Cot;", "%let cgc = 1;", "%let G = 2500000;",
                      "%let fdr = 0.05;", "%let path = " & Folder & ";", "%let organism = %nrstr(Yeast);", "%let file = " & Data & ";", "run;"},
                     File.ReadAllLines(Settings))
        ' dlgFDR made the output folder, which did not exist before.
        Assert.True(Directory.Exists(Folder))
    End Sub

    <Fact>
    Sub Outlier_Detection_refuses_a_bad_rate_and_its_Cancel_writes_nothing()
        Dim main = Ready()
        Answering(AddressOf main.Button3.PerformClick,
                  Sub(f)
                      Dim rate = CType(f, dlgFDR).TextBox1
                      rate.Text = "abc"
                      Press("OK")(f)
                      rate.Text = "1.5"
                      Press("OK")(f)
                      ' Cancel closes dlgFDR without writing anything.
                      Press("Cancel")(f)
                  End Sub,
                  Says("False discovery rate should be a number between 0 and 1"),
                  Says("False discovery rate should be a number between 0 and 1"))
        Assert.False(File.Exists(Settings))
        main.TextBox2.Text = ""
        ' Form1 refuses an empty data file before dlgFDR opens, so the message box is the only
        ' modal window.
        Answering(AddressOf main.Button3.PerformClick, Says("Please select input file"))
    End Sub

End Class
