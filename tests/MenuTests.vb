Imports System.IO
Imports System.Reflection

''' <summary>About, the developer link and Exit.</summary>
Public Class MenuTests

    <Fact>
    Public Sub About_ShowsProductVersionCompanyAndCredits()
        Using Form As frmStabilityCheck = OpenMainForm()
            ' The About box comes up as a single message, answered with OK.
            Dim Text As String = Answering(Sub() Form.mnuAbout.PerformClick(), "OK").Single()
            Assert.StartsWith("Stability Check" & vbNewLine & "Version: 1.0.0.0 Beta" & vbNewLine & "Company: ", Text)
            Assert.Contains("Developed by Sam Developer (sam.developer@example.com)", Text)
            Assert.Contains("Thanks to John Doe", Text)
        End Using
    End Sub

    <Fact>
    Public Sub DeveloperLink_AsksTheDesktopToOpenThePage_AndSaysSoWhereItCannot()
        Dim SavedPath As String = Environment.GetEnvironmentVariable("PATH")
        Using Form As frmStabilityCheck = OpenMainForm()
            ' PATH is pointed at a new empty folder, so no program that opens a page can be found
            ' and the click fails.
            Environment.SetEnvironmentVariable("PATH", Path.GetDirectoryName(TempFile("no-launcher")))
            Try
                ' OnLinkClicked is protected, so reflection raises the click for the label's first
                ' link.
                Dim Click As Action = Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form.lblDeveloper, {New LinkLabelLinkClickedEventArgs(Form.lblDeveloper.Links(0))})
                Assert.Equal(My.Resources.strLinkErr, Answering(Click, "OK").Single())
                ' The link is marked visited even though opening the page failed.
                Assert.True(Form.lblDeveloper.LinkVisited)
            Finally
                ' PATH is restored even when an assertion fails, because the whole process, and so
                ' every later test, shares it.
                Environment.SetEnvironmentVariable("PATH", SavedPath)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub Exit_AsksAboutUnsavedDataThenResults_AndNoCancels()
        Using Form As frmStabilityCheck = OpenMainForm()
            AddValues(Form, "10", "12", "11", "13", "9", "12")
            Form.cmdCalculate.PerformClick()
            ' Close asks one question, and No ends it there.
            Assert.StartsWith(My.Resources.strMsgEnd_1, Answering(Sub() Form.cmdClose.PerformClick(), "No").Single())
            ' Through the menu, Yes to the first question brings the second, and No to that keeps
            ' the form shown.
            Dim Messages As List(Of String) = Answering(Sub() Form.mnuFileExit.PerformClick(), "Yes", "No")
            Assert.StartsWith(My.Resources.strMsgEnd_2, Messages(1))
            Assert.True(Form.Visible)
        End Using
    End Sub

End Class
