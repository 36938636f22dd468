Public Class dlgRunningMan

    ''' <summary>
    ''' The analysis that is about to start: "CotAnalysis" from Form1, "OutlierDetection" from dlgFDR.
    ''' </summary>
    Public Caller As String

    Private Sub dlgRunningMan_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Caller = "CotAnalysis" Then
            Label1.Text = "Cot Analysis"
        Else
            Label1.Text = "Outlier Detection"
        End If
        Label1.Text &= " is being started in SAS. Its report is written to the output folder " & Form1.Label1.Text & "."
    End Sub

End Class
