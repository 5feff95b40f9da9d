Imports System.IO

''' <summary>Saving and opening data, saving and clearing results.</summary>
Public Class FileTests

    <Fact>
    Public Sub SaveData_WritesTheListAndCulture_AndOpenReadsItBackIntoAnEmptyList()
        Using Form As frmStabilityCheck = OpenMainForm()
            ' Saving an empty list gives one message and opens no file dialog.
            Assert.Equal(My.Resources.strMsgSaveData_1, Answering(Sub() Form.cmdSave.PerformClick(), "OK").Single())
            AddValues(Form, "10", "12.5")
            Dim Data As String = TempFile("run1.txt")
            ' The leading "=" types the path into the save dialog's name field before Save is
            ' pressed.
            Answering(Sub() Form.mnuFileSaveDataAs.PerformClick(), "=" & Data)
            Dim Text As String = File.ReadAllText(Data)
            Assert.Contains("*** Stability Check ***", Text)
            ' The first item carries a "#" mark, and the last ends with "@" and the culture name;
            ' the opening test below refuses a file that lacks either.
            Assert.EndsWith(vbNewLine & "#1 - 10" & vbNewLine & "2 - 12.5@en-US", Text)
            ' The data box shows only the file name after "Data: ...\".
            Assert.Equal("Data: ...\run1.txt", Form.grbData.Text)

            ' Opening is refused while the list still holds values, so the list is cleared first.
            Assert.StartsWith(My.Resources.strErro1a, Answering(Sub() Form.cmdOpen.PerformClick(), "OK").Single())
            Form.cmdCleanData.PerformClick()
            Answering(Sub() Form.cmdOpen.PerformClick(), "=" & Data)
            Assert.Equal({"1 - 10", "2 - 12.5"}, Items(Form))
            Assert.Equal("Data: ...\run1.txt", Form.grbData.Text)
            Assert.False(Form.mnuToolsLang.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OpenData_TakesTheLanguageFromTheTag_AndRefusesAFileWithoutItsMarks()
        Using Form As frmStabilityCheck = OpenMainForm()
            Dim Data As String = TempFile("dados.txt")
            ' With a pt-BR tag, the values keep their commas and the interface switches to
            ' Portuguese on opening.
            File.WriteAllText(Data, "header" & vbNewLine & "#1 - 1,5" & vbNewLine & "2 - 3@pt-BR")
            Answering(Sub() Form.mnuFileOpenData.PerformClick(), "=" & Data)
            Assert.Equal({"1 - 1,5", "2 - 3"}, Items(Form))
            Assert.Equal("Adicionar", Form.cmdAdd.Text)

            Form.cmdCleanData.PerformClick()
            ' The first content lacks the "#" mark and the second lacks the "@" tag; Messages(0)
            ' is the file dialog and Messages(1) is the refusal.
            For Each Content As String In {"1 - 4@en-US", "#1 - 4"}
                File.WriteAllText(Data, Content)
                Dim Messages As List(Of String) = Answering(Sub() Form.cmdOpen.PerformClick(), "=" & Data, "OK")
                Assert.Equal(My.Resources.strFileNoValid, Messages(1))
                Assert.Empty(Items(Form))
            Next
        End Using
    End Sub

    <Fact>
    Public Sub SaveResults_OnlyOnceTheDataAreSaved_AndOnlyWithResults()
        Using Form As frmStabilityCheck = OpenMainForm()
            AddValues(Form, "10", "12", "11", "13", "9", "12")
            Form.cmdCalculate.PerformClick()
            ' Results cannot be saved before the data have a file of their own.
            Assert.StartsWith(My.Resources.strMsgSaveRes_1a, Answering(Sub() Form.cmdSaveResult.PerformClick(), "OK").Single())
            Answering(Sub() Form.cmdSave.PerformClick(), "=" & TempFile("run2.txt"))

            Dim Result As String = TempFile("result2.txt")
            Answering(Sub() Form.cmdSaveResult.PerformClick(), "=" & Result)
            Dim Text As String = File.ReadAllText(Result)
            ' The results header has no spaces inside its asterisks, unlike the data file's
            ' header.
            Assert.Contains("***Stability Check***", Text)
            ' The result file names the data file and ends with the full result text.
            Assert.Contains("run2.txt", Text)
            Assert.EndsWith(Form.txtResult.Text, Text)
            Assert.EndsWith("result2.txt", Form.grbResult.Text)

            Form.txtResult.Text = ""
            ' With the result text emptied, saving gives a different message.
            Assert.Equal(My.Resources.strMsgSaveRes_2a, Answering(Sub() Form.cmdSaveResult.PerformClick(), "OK").Single())
        End Using
    End Sub

    <Fact>
    Public Sub ClearResults_EmptiesTheResultText()
        Using Form As frmStabilityCheck = OpenMainForm()
            AddValues(Form, "10", "12", "11", "13", "9", "12")
            Form.cmdCalculate.PerformClick()
            Assert.NotEmpty(Form.txtResult.Text)
            Form.cmdCleanResult.PerformClick()
            Assert.Empty(Form.txtResult.Text)
            ' Clearing also resets the result box's caption to its resource text.
            Assert.Equal(My.Resources.strResult, Form.grbResult.Text)
        End Using
    End Sub

End Class
