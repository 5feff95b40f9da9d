''' <summary>Adding, inserting, modifying, removing and clearing values.</summary>
Public Class DataListTests

    <Fact>
    Public Sub Add_FiltersTheTypedTextAndAppendsNumberedValues()
        Using Form As frmStabilityCheck = OpenMainForm()
            ' The field drops characters that cannot belong to a number as soon as its text is
            ' set, and a leading point gets a zero before it.
            Form.txtDataAdd.Text = "12a"
            Assert.Equal("12", Form.txtDataAdd.Text)
            Form.txtDataAdd.Text = "."
            Assert.Equal("0.", Form.txtDataAdd.Text)
            ' Leading zeros are dropped, a comma is taken as the decimal point and shown as a
            ' point under en-US, and the empty entry adds nothing; items are numbered from 1 as "n
            ' - value".
            AddValues(Form, "007", "2,5", "")
            Assert.Equal({"1 - 7", "2 - 2.5"}, Items(Form))
            ' The language menu stays disabled while the list holds any value.
            Assert.False(Form.mnuToolsLang.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Insert_AsksAgainAfterANonNumberAndRenumbers()
        Using Form As frmStabilityCheck = OpenMainForm()
            AddValues(Form, "10", "20")
            Form.lstData.SelectedIndex = 0
            ' Replies in order: "abc" typed into the input box, OK on the error message that
            ' follows, then 15; Messages(1) is that error message.
            Dim Messages As List(Of String) = Answering(Sub() Form.cmdAddItem.PerformClick(), "=abc", "OK", "=15")
            Assert.Equal(My.Resources.strMsg_Prompt_1 & vbNewLine & My.Resources.strMsg_Prompt_2 & vbNewLine & My.Resources.strTryAgain, Messages(1))
            ' The new value lands after the selected item, and the items after it are renumbered.
            Assert.Equal({"1 - 10", "2 - 15", "3 - 20"}, Items(Form))
            Form.lstData.SelectedIndex = 0
            ' Cancel on the input box leaves the list unchanged.
            Answering(Sub() Form.cmdAddItem.PerformClick(), "Cancel")
            Assert.Equal(3, Form.lstData.Items.Count)
        End Using
    End Sub

    <Fact>
    Public Sub Modify_ReplacesTheValueAndKeepsItsNumber()
        Using Form As frmStabilityCheck = OpenMainForm(Sessions:="4", Sessions1:="3")
            AddValues(Form, "10", "20")
            Form.lstData.SelectedIndex = 1
            Answering(Sub() Form.cmdModify.PerformClick(), "=2,5")
            Assert.Equal({"1 - 10", "2 - 2.5"}, Items(Form))
            AddValues(Form, "30", "40")
            Form.lstData.SelectedIndex = 1
            ' The list becomes 10, -2.5, 30, 40; the last three average (-2.5 + 30 + 40) / 3 =
            ' 22.5, so the negative entry is accepted and used.
            Answering(Sub() Form.cmdModify.PerformClick(), "=-2,5")
            Form.chkSchoenfeld.Checked = False
            Form.cmdCalculate.PerformClick()
            Assert.Contains("Mean = 22.50", Form.txtResult.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Remove_RenumbersAndAnEmptiedListFreesTheLanguageMenu()
        Using Form As frmStabilityCheck = OpenMainForm()
            AddValues(Form, "10", "20", "30")
            Form.lstData.SelectedIndex = 0
            Form.cmdRemove.PerformClick()
            Assert.Equal({"1 - 20", "2 - 30"}, Items(Form))
            Assert.False(Form.mnuToolsLang.Enabled)
            ' Items returns a copy, so removing during the loop is fine; the loop runs twice and
            ' empties the list.
            For Each Item As String In Items(Form)
                Form.lstData.SelectedIndex = 0
                Form.cmdRemove.PerformClick()
            Next
            Assert.True(Form.mnuToolsLang.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub Clear_EmptiesTheList()
        Using Form As frmStabilityCheck = OpenMainForm()
            AddValues(Form, "10", "20")
            Form.cmdCleanData.PerformClick()
            Assert.Empty(Items(Form))
            ' Clearing also resets the data box's caption to its resource text.
            Assert.Equal(My.Resources.strDataName, Form.grbData.Text)
            Assert.True(Form.mnuToolsLang.Enabled)
        End Using
    End Sub

End Class
