''' <summary>Start, the stored settings and the language switch.</summary>
Public Class StartAndLanguageTests

    <Fact>
    Public Sub Load_RestoresTheStoredLanguageAndSessionCounts()
        ' Settings written before the form is created decide its language and both counts.
        Using Form As frmStabilityCheck = OpenMainForm("pt-BR", "8", "4")
            Assert.True(Form.mnuToolsLangPT_BR.Checked)
            Assert.Equal("Adicionar", Form.cmdAdd.Text)
            Assert.Equal("8", Form.mtxtSessions.Text)
            Assert.Equal("4", Form.mtxtSessions1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub FirstRun_StartsInEnglishWithCountsInTheirRanges()
        ' Reset brings back the default settings, and the form is built directly so nothing is
        ' written over them.
        My.Settings.Reset()
        Using Form As New frmStabilityCheck()
            Form.Show()
            Assert.True(Form.mnuToolsLangEN_US.Checked)
            ' The defaults must lie within 4 to 10 Schoenfeld sessions and 3 to 6 variation
            ' sessions.
            Assert.InRange(CInt(Form.mtxtSessions.Text), 4, 10)
            Assert.InRange(CInt(Form.mtxtSessions1.Text), 3, 6)
        End Using
    End Sub

    <Fact>
    Public Sub Language_SwitchesTextsFlagAndSeparator_OnlyWhileTheListIsEmpty()
        Using Form As frmStabilityCheck = OpenMainForm()
            Form.mnuToolsLangPT_BR.PerformClick()
            Assert.Equal("Calcular", Form.cmdCalculate.Text)
            Assert.Equal("&Ferramentas", Form.mnuTools.Text)
            Assert.Equal("Dados: ...\Arquivo.txt", Form.grbData.Text)
            ' The language in use loses its flag image, while the other language shows one.
            Assert.Null(Form.mnuToolsLangPT_BR.Image)
            Assert.NotNull(Form.mnuToolsLangEN_US.Image)
            AddValues(Form, "1.5")
            ' 1.5 is shown as 1,5, the decimal comma of pt-BR.
            Assert.Equal({"1 - 1,5"}, Items(Form))
            Dim Messages As List(Of String) = Answering(Sub() Form.cmdCalculate.PerformClick(), "OK")
            ' One value against six sessions is refused, with the message in Portuguese.
            Assert.Equal("Há menos valores que o número de sessões.", Messages.Single())

            Form.mnuToolsLangEN_US.PerformClick()
            ' While the list holds a value, switching back to English has no effect.
            Assert.Equal("Calcular", Form.cmdCalculate.Text)
            Form.cmdCleanData.PerformClick()
            Form.mnuToolsLangEN_US.PerformClick()
            Assert.Equal("Calculate", Form.cmdCalculate.Text)
            ' Once English is in use again, the Portuguese item has its flag back.
            Assert.NotNull(Form.mnuToolsLangPT_BR.Image)
        End Using
    End Sub

    <Fact>
    Public Sub Calculation_StoresLanguageAndCountsForTheNextStart()
        Using Form As frmStabilityCheck = OpenMainForm()
            Form.mnuToolsLangPT_BR.PerformClick()
            AddValues(Form, "10", "12", "11", "13", "9", "12", "14", "10")
            Form.mtxtSessions.Text = "8"
            Form.mtxtSessions1.Text = "4"
            Form.cmdCalculate.PerformClick()
        End Using
        ' This change stays in memory only; Reload replaces it with the stored values, so the next
        ' form shows what the calculation stored.
        My.Settings.Language = "en-US"
        My.Settings.Reload()
        Using Form As New frmStabilityCheck()
            Form.Show()
            Assert.Equal("Calcular", Form.cmdCalculate.Text)
            Assert.Equal("8", Form.mtxtSessions.Text)
            Assert.Equal("4", Form.mtxtSessions1.Text)
        End Using
    End Sub

End Class
