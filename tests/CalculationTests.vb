''' <summary>The two criteria, their messages and the chart.</summary>
Public Class CalculationTests

    ''' <summary>
    ''' The expected figures below are worked from these eight values, which are numbered as
    ''' sessions 1 to 8.
    ''' </summary>
    Private Shared ReadOnly Example As String() = {"10", "12", "11", "13", "9", "12", "14", "10"}

    <Fact>
    Public Sub SchoenfeldIndex_ComparesTheHalvesOfTheLastSessions()
        Using Form As frmStabilityCheck = OpenMainForm(Sessions:="6")
            Form.chkConsecSessions.Checked = False
            AddValues(Form, Example)
            Form.cmdCalculate.PerformClick()
            Assert.Contains("Session 8 = 10;" & vbNewLine & vbTab & "Session 7 = 14;", Form.txtResult.Text)
            Assert.Contains("Session 3 = 11;", Form.txtResult.Text)
            ' Six sessions take sessions 3 to 8, so session 2 and earlier must not appear.
            Assert.DoesNotContain("Session 2 ", Form.txtResult.Text)
            ' 8.70% matches the earlier three values (11, 13, 9; mean 11) against the later three
            ' (12, 14, 10; mean 12): a difference of 1 over the mean of all six, 11.5.
            Assert.Contains("::: Index = 8.70% :::", Form.txtResult.Text)
            Form.mtxtSessions.Text = "5"
            ' No replies are queued, so Assert.Empty fails if this calculation opens any dialog.
            Assert.Empty(Answering(Sub() Form.cmdCalculate.PerformClick()))
            ' With five sessions (13, 9, 12, 14, 10), the expected 5.75% matches halves that share
            ' the middle value: means 11.33 and 12, a difference of 0.67 over the mean of all
            ' five, 11.6.
            Assert.Contains("::: Index = 5.75% :::", Form.txtResult.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Variation_GivesEachSessionsDeviationFromTheMean()
        Using Form As frmStabilityCheck = OpenMainForm(Sessions1:="3")
            Form.chkSchoenfeld.Checked = False
            AddValues(Form, Example)
            Form.cmdCalculate.PerformClick()
            ' Three sessions take 12, 14 and 10, whose mean is 12; each percentage is the
            ' session's distance from that mean over the mean: (14 - 12) / 12 = 16.67% and (10 -
            ' 12) / 12 = -16.67%.
            Assert.Contains("Mean = 12.00", Form.txtResult.Text)
            Assert.Contains("Session 6  = 0.00%." & vbNewLine & My.Resources.strCalcRes_4a & "Session 7  = 16.67%." & vbNewLine & My.Resources.strCalcRes_4a & "Session 8  = -16.67%.", Form.txtResult.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Calculate_RefusesBadInputWithItsMessage()
        Using Form As frmStabilityCheck = OpenMainForm()
            ' Message clicks Calculate and answers one dialog with OK; through Single, it fails
            ' unless exactly one dialog opened.
            Dim Message = Function() Answering(Sub() Form.cmdCalculate.PerformClick(), "OK").Single()
            Assert.StartsWith(My.Resources.strCalcErr_1a, Message())
            ' Three values fall short of the default six Schoenfeld sessions.
            AddValues(Form, "10", "12", "11")
            Assert.Equal(My.Resources.strCalcErr_3, Message())
            ' These are appended to the three above, so the list holds eleven values from here on.
            AddValues(Form, Example)
            ' 3 is refused for the Schoenfeld count here, and 7 for the variation count below,
            ' while 6 passes.
            Form.mtxtSessions.Text = "3"
            Assert.Contains(My.Resources.strCalcMsg_1b, Message())
            Form.mtxtSessions.Text = "6"
            Form.mtxtSessions1.Text = "7"
            Assert.Contains(My.Resources.strCalcMsg_1b2, Message())
            Form.mtxtSessions1.Text = ""
            Assert.StartsWith(My.Resources.strCalcErr_2a, Message())
        End Using
    End Sub

    <Fact>
    Public Sub Chart_ShowsTheLastSessions_AndItsButtonsShowOnItsTabAndToggleIt()
        Using Form As frmStabilityCheck = OpenMainForm(Sessions:="6", Sessions1:="3")
            AddValues(Form, Example)
            Form.cmdCalculate.PerformClick()
            Dim Series As Series = Form.Chart1.Series("Series1")
            Dim Area As ChartArea = Form.Chart1.ChartAreas("ChartArea1")
            ' The chart plots the last six values, the Schoenfeld count, not the three of the
            ' variation count.
            Assert.Equal({11.0, 13, 9, 12, 14, 10}, Series.Points.Select(Function(p) p.YValues(0)))
            Assert.Equal(My.Resources.strAxisX, Area.AxisX.Title)
            ' The chart's buttons stay hidden while the index tab is shown.
            Assert.False(Form.cmdLabelValue.Visible)

            Form.TabCRes.SelectedTab = Form.TabPgChart
            Assert.True(Form.cmdLabelValue.Visible AndAlso Form.cmdGridLineX.Visible AndAlso Form.cmdGridLineY.Visible)
            Assert.False(Form.cmdSaveResult.Visible OrElse Form.cmdCleanResult.Visible)
            ' After a calculation, labels and both grids start on, so one click of each button
            ' turns it off and a second click turns it back on.
            Form.cmdLabelValue.PerformClick()
            Form.cmdGridLineX.PerformClick()
            Form.cmdGridLineY.PerformClick()
            Assert.False(Series.IsValueShownAsLabel OrElse Area.AxisX.MajorGrid.Enabled OrElse Area.AxisY.MajorGrid.Enabled)
            Form.cmdLabelValue.PerformClick()
            Assert.True(Series.IsValueShownAsLabel)

            Form.TabCRes.SelectedTab = Form.TabPgIndex
            Assert.True(Form.cmdSaveResult.Visible AndAlso Form.cmdCleanResult.Visible)
            Assert.False(Form.cmdLabelValue.Visible)
        End Using
    End Sub

End Class
