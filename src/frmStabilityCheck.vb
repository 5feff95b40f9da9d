' A Windows Forms window that keeps an ordered list of numeric session values, computes two
' stability measures over the most recent sessions, plots those sessions and saves data and
' results to text files. Each list entry is held as "N - value": AddItem, ReDoItens and cmdModify
' keep N equal to position plus one, and cmdCalculate reads the value back from after the hyphen.
' SaveData writes "#" before the entries and "@" plus a culture name after them, and OpenData
' reads that layout back to restore both the list and the interface language. The blnSaved and
' blnSaveResult flags track unsaved data and unsaved results, and EndProgram checks both before
' ending the process. The language can only be switched while the list is empty, and typed values
' are converted to the separator held in Sep.
Imports System
Imports StabilityCheck.My.Resources.Resources
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting

Public Class frmStabilityCheck

    ''' <summary>
    ''' True while the list has no edits since the last save. Adding, removing, inserting or
    ''' modifying clears it, and SaveData sets it again. cmdSaveResult refuses to write results
    ''' until it is True.
    ''' </summary>
    Dim blnSaved As Boolean = True
    ''' <summary>
    ''' Cleared at the start of each calculation and set again only when results are written.
    ''' EndProgram asks for confirmation while it is False.
    ''' </summary>
    Dim blnSaveResult As Boolean = True
    ''' <summary>
    ''' Decimal separator of the current culture, refreshed by both language routines. Applique
    ''' turns every comma or period in typed input into it, and txtDataAdd_TextChanged treats a lone
    ''' separator as a special case.
    ''' </summary>
    Dim Sep As Char

    Dim strLanguage As String
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click
        Try
            ' Empty text only beeps. Otherwise the value is converted to Sep and appended, and
            ' Count serves as both the insertion index and, plus one, the label. Example: with
            ' three items and Sep ",", typing "4.5" adds "4 - 4,5" at index 3.
            If Me.txtDataAdd.Text <> "" Then
                Applique(Me.txtDataAdd.Text)
                AddItem(Me.txtDataAdd.Text, Me.lstData.Items.Count)
                Me.txtDataAdd.Text = ""
            Else
                Beep()

            End If

            Me.txtDataAdd.Focus()

        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub cmdCleanData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCleanData.Click
        ' Clearing the list enables the language menu again, because the language may only change
        ' while no data is loaded. The data caption returns to its default.
        Me.lstData.Items.Clear()
        Me.grbData.Text = strDataName
        Me.mnuToolsLang.Enabled = True
    End Sub

    Private Sub cmdRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRemove.Click
        Try
            If Me.lstData.SelectedIndex <> -1 Then
                Dim index As Integer
                index = Me.lstData.SelectedIndex
                ' The index is kept so that ReDoItens renumbers the entries that moved up into the
                ' gap, keeping every label equal to position plus one.
                Me.lstData.Items.RemoveAt(Me.lstData.SelectedIndex)
                ReDoItens(index)
                Me.blnSaved = False
            End If
            ' The language menu follows the list: it is enabled only when the list is empty.
            If Me.lstData.Items.Count = 0 Then
                Me.mnuToolsLang.Enabled = True
            Else
                Me.mnuToolsLang.Enabled = False
            End If
        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)

        End Try
    End Sub
    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveData()
    End Sub

    Private Sub cmdOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpen.Click

        OpenData()
    End Sub

    ''' <summary>
    ''' Parses every entry into Data. Then, depending on the two check boxes, it writes the
    ''' chkSchoenfeld index and a per-session variation report to txtResult, plots the latest
    ''' sessions and stores the settings. All windows count back from the last entry, so "recent"
    ''' means the end of the list. An empty list, non-numeric session counts and windows larger than
    ''' the data are handled by the typed Catch blocks.
    ''' </summary>
    Private Sub cmdCalculate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCalculate.Click

        Dim Data() As Double
        Dim I = 0
        Dim D As Integer
        Dim DataIndex As String
        Dim DataString As String
        Dim Prompt As String = ""
        Dim J As Integer
        Dim Sessions As Integer
        Dim Sum As Double
        Dim Sum2 As Double

        Try
            Me.txtResult.Text = ""

            Me.blnSaveResult = False
            ' D is the last index. With an empty list it is -1, so Data is empty and reading item
            ' 0 throws ArgumentOutOfRangeException, which is reported as strCalcErr_1a/1b.
            D = Me.lstData.Items.Count - 1
            ReDim Data(D)

            ' Do...Loop While runs its body before testing, so item 0 is always read.
            Do
                DataIndex = Me.lstData.Items(I).ToString
                ' Item text is "N - value", and the value starts two characters after the first
                ' hyphen. Example: in "3 - 12.5" the hyphen is at 2, so J = 4 and "12.5" remains.
                J = DataIndex.IndexOf("-"c) + 2
                DataIndex = DataIndex.Remove(0, J)
                ' CDbl reads the value with the current culture, matching the separator that
                ' Applique wrote into the entry.
                Data(I) = CDbl(DataIndex)
                I += 1
            Loop While I <> D + 1

            If Me.chkSchoenfeld.Checked Then

                Sessions = CInt(Me.mtxtSessions.Text)

                ' This window must be 4 to 10 sessions. Outside that range the user is warned and
                ' nothing further runs, the chart included.
                If Sessions < 4 Or Sessions > 10 Then
                    MsgBox(strCalcMsg_1a & vbNewLine & strCalcMsg_1b & vbNewLine & strCalcMsg_1c, MsgBoxStyle.Exclamation, Me.Text)
                    Me.mtxtSessions.Focus()
                    Exit Sub
                End If

                I = 0

                ' Walks back from the last entry, summing the last Sessions values and listing
                ' each under label D - I + 1, newest first.
                Do
                    Sum += Data(D - I)
                    Prompt += strCalcRes_1 & " " & (D - I + 1) & " = " & Data(D - I) & ";" & vbNewLine & vbTab
                    I += 1
                Loop While I <> Sessions

                ' Sum now holds the mean of the window.
                Sum = Sum / Sessions

                Dim Media1 As Double
                Dim Media2 As Double

                I = 0
                Do
                    Media1 += Data(D - I)
                    I += 1
                Loop While I <> Sessions \ 2

                Media1 /= (Sessions \ 2)

                Do
                    Media2 += Data(D - I)
                    I += 1
                Loop While I <> Sessions

                Media2 /= (Sessions - Sessions \ 2)

                ' The index is the gap between the two half-means relative to the window mean.
                ' Example: for a list ending 10, 12, 11, 13 with Sessions = 4, Media1 = (13 + 11)
                ' / 2 = 12, Media2 = (12 + 10) / 2 = 11, the mean is 11.5, and Index = 1 / 11.5,
                ' about 8.70%.
                Dim Index As Double = (Math.Abs(Media1 - Media2)) / Sum

                ' Drops the last two characters of the separator that follows the final listed
                ' session.
                J = Prompt.Length - 2

                Prompt = Prompt.Remove(J)

                ' This report replaces any earlier text, and the variations report below is
                ' appended after it.
                Me.txtResult.Text = strCalcRes_2a _
                    & vbNewLine & vbNewLine & strCalcRes_2b & Sessions & strCalcRes_2c & vbNewLine & vbTab & _
                    Prompt & vbNewLine & vbNewLine & vbTab & "::: Index = " & Format(CStr(Index), "Percent") & " :::" & vbNewLine & vbNewLine & _
                    "==========================================================================" & vbNewLine & vbNewLine
            End If

            If Me.chkConsecSessions.Checked Then
                ' Definir o tamanho do Vetor com o Nº de sessões digitadas
                Sessions = CInt(Me.mtxtSessions1.Text)
                ' Resposta holds one formatted deviation per session, and its index k matches
                ' Data(D - k).
                Dim Resposta(Sessions - 1) As String
                I = 0
                Prompt = ""

                ' This window must be 3 to 6 sessions. Otherwise the user is warned, the box gets
                ' focus and the method stops, keeping any chkSchoenfeld text already written.
                If Sessions < 3 Or Sessions > 6 Then
                    MsgBox(strCalcMsg_1a & vbNewLine & strCalcMsg_1b2 & vbNewLine & strCalcMsg_1c, MsgBoxStyle.Exclamation, Me.Text)
                    Me.mtxtSessions1.Focus()
                    Exit Sub
                End If

                Do
                    Sum2 += Data(D - I)

                    Prompt += strCalcRes_1 & " " & (D - I + 1) & " = " & Data(D - I) & ";" & vbNewLine & vbTab
                    I += 1

                Loop While I <> Sessions

                ' Sum2 becomes the window mean shown in the report.
                Sum2 = Sum2 / Sessions
                J = Prompt.Length - 2
                Prompt = Prompt.Remove(J)

                I = 0

                Do
                    ' Each deviation is the percent by which a value differs from the window mean.
                    ' Example: a mean of 11.5 and a value of 13 give 13 * 100 / 11.5 - 100 =
                    ' 13.04%.
                    Resposta(I) = Format(CStr(Data(D - I) * 100 / (Sum2) - 100), "Fixed") & "%."
                    I += 1
                Loop While I <> Sessions

                With Me.txtResult
                    .Text &= strCalcRes_3a & vbNewLine & vbNewLine & strCalcRes_2b & Sessions & strCalcRes_2c & vbNewLine & vbTab & _
                            Prompt & vbNewLine & vbNewLine & vbTab & strCalcRes_3b & Format(CStr(Sum2), "fixed") & vbNewLine & vbNewLine
                End With

                Dim arrResultados() As String = Prompt.Split(";")

                J = 0
                Do
                    J = arrResultados(I - 1).LastIndexOf("="c)
                    arrResultados(I - 1) = arrResultados(I - 1).Remove(J)
                    J = arrResultados(I - 1).LastIndexOf("S"c)
                    arrResultados(I - 1) = arrResultados(I - 1).Remove(0, J)

                    With Me.txtResult
                        .Text &= strCalcRes_4a & arrResultados(I - 1).TrimStart(" ") & " = " & Resposta(I - 1) & vbNewLine
                    End With

                    I -= 1
                Loop While I <> 0

            End If

            Dim SessionsSchoenfeld As Integer = CInt(Me.mtxtSessions.Text)
            Dim SessionsVariations As Integer = CInt(Me.mtxtSessions1.Text)

            If SessionsVariations > SessionsSchoenfeld Then
                Sessions = SessionsVariations
            Else
                Sessions = SessionsSchoenfeld
            End If


            I = Sessions - 1


            ' Points are cleared and re-added oldest first, so the x axis runs in list order.
            Chart1.Series("Series1").Points.Clear()
            Do
                Chart1.Series("Series1").Points.AddY(Data(D - I))
                I -= 1
            Loop While I >= 0

            Chart1.Series("Series1").ChartType = Charting.SeriesChartType.Line
            Chart1.Series("Series1").IsValueShownAsLabel = True
            Chart1.Series("Series1").BorderWidth = 3
            Chart1.Series("Series1").Color = Color.Red

            Chart1.ChartAreas("ChartArea1").AxisX.IsMarginVisible = True
            Chart1.ChartAreas("ChartArea1").AxisX.Title = strAxisX
            Chart1.ChartAreas("ChartArea1").AxisY.Title = strAxisY
            Chart1.ChartAreas("ChartArea1").AxisX.TitleFont = New System.Drawing.Font("Times New Roman", 12, System.Drawing.FontStyle.Bold)
            Chart1.ChartAreas("ChartArea1").AxisY.TitleFont = New System.Drawing.Font("Times New Roman", 12, System.Drawing.FontStyle.Bold)

            ' Settings are stored only after a run completes, so the session counts just used are
            ' the ones remembered.
            SAVE_Settings()

        Catch Exp_ArgumentOutOfRangeException As ArgumentOutOfRangeException
            MsgBox(strCalcErr_1a & vbNewLine & strCalcErr_1b, MsgBoxStyle.Exclamation, Me.Text)
            Me.txtDataAdd.Focus()
        Catch Exp_InvalidCast As InvalidCastException
            MsgBox(strCalcErr_2a & vbNewLine & strCalcErr_2b, MsgBoxStyle.Exclamation, Me.Text)
            Me.mtxtSessions.Focus()
        Catch Exp_IndexOutOfRange As IndexOutOfRangeException
            MsgBox(strCalcErr_3, MsgBoxStyle.Exclamation, Me.Text)
            Me.mtxtSessions.Focus()
        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub chkSchoenfeld_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSchoenfeld.CheckedChanged

        ' The session box and its label are visible only while this index is selected.
        If Me.chkSchoenfeld.Checked = True Then
            Me.mtxtSessions.Visible = True
            Me.lblSessions.Visible = True
        ElseIf Me.chkSchoenfeld.Checked = False Then
            Me.mtxtSessions.Visible = False
            Me.lblSessions.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Shares the unsaved-data checks with the menu item through EndProgram.
    ''' </summary>
    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        EndProgram()
    End Sub


    Private Sub chkConsecSessions_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkConsecSessions.CheckedChanged
        ' The variations session box and its label are visible only while this report is selected.
        If Me.chkConsecSessions.Checked = True Then
            Me.mtxtSessions1.Visible = True
            Me.lblSessions1.Visible = True
        ElseIf Me.chkConsecSessions.Checked = False Then
            Me.mtxtSessions1.Visible = False
            Me.lblSessions1.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Resetting the caption removes the saved-result file name shown there.
    ''' </summary>
    Private Sub cmdCleanResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCleanResult.Click
        Me.txtResult.Text = ""
        Me.grbResult.Text = strResult
    End Sub

    ''' <summary>
    ''' Returns the text after the last backslash or directory separator. Without one, LastIndexOfAny
    ''' gives -1 and the whole string is returned. Example: "Data: ...\run1.txt" gives "run1.txt".
    ''' </summary>
    Private Function ArqName(ByVal FileName As String) As String
        Dim Cont As Integer
        Dim Name As String

        Try
            Cont = FileName.LastIndexOfAny({"\"c, IO.Path.DirectorySeparatorChar}) + 1
            Name = FileName.Substring(Cont)
            Return Name

        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
            Name = ""
            Return Name

        End Try
    End Function

    Private Sub lblDeveloper_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblDeveloper.LinkClicked
        ' Marks the link as visited and opens the page with the system's default handler. Any
        ' failure only shows strLinkErr.
        Try
            Me.lblDeveloper.LinkVisited = True
            System.Diagnostics.Process.Start("http://www.developer.example")
        Catch Exp As Exception
            MessageBox.Show(strLinkErr)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts a typed value directly after the selected entry and does nothing without a
    ''' selection. Input is requested again while INPUTDATA returns "Error", and "Cancel" leaves the
    ''' list unchanged.
    ''' </summary>
    Private Sub cmdAddItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddItem.Click
        Dim MsgErr As String = strMsg_Prompt_1 & vbNewLine & strMsg_Prompt_2 & vbNewLine & strTryAgain
        Dim Msg As String
        Dim divisor As String

        Try

            If Me.lstData.SelectedIndex <> -1 Then
                Do
                    Msg = INPUTDATA(strTypeData, strTitle)
                    If Msg = "Cancel" Then
                        Exit Sub
                    End If
                    If Msg = "Error" Then
                        MsgBox(MsgErr, MsgBoxStyle.Exclamation, strMsg_Title)
                    End If
                Loop While Msg = "Error"
                Applique(Msg)
                ' AddItem labels the new entry with its own position, and ReDoItens then renumbers
                ' it and every later entry. Example: with "1 - 5", "2 - 6" and the first selected,
                ' typing 7 inserts "2 - 7" and the old second entry becomes "3 - 6".
                AddItem(Msg, Me.lstData.SelectedIndex + 1)
                ReDoItens(Me.lstData.SelectedIndex + 1)
                Me.blnSaved = False
            End If

        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Inserts an entry labelled TotalItens + 1 at index TotalItens after trimming spaces and
    ''' leading zeros: "007" gives "7", and "000" becomes empty and then "0". Every insertion marks
    ''' the data unsaved and disables the language menu.
    ''' </summary>
    Private Sub AddItem(ByVal DataValue As String, ByVal TotalItens As Integer)
        Try
            DataValue = DataValue.Trim()
            DataValue = DataValue.TrimStart("0"c)

            If DataValue = "" Then
                DataValue = "0"
            End If
            Me.lstData.Items.Insert(TotalItens, (TotalItens + 1) & " - " & DataValue)
            Me.blnSaved = False
            Me.mnuToolsLang.Enabled = False

        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try

    End Sub

    ''' <summary>
    ''' Rewrites each entry from IndexItemSelected to the end so that its number equals its index
    ''' plus one, keeping the text from the hyphen on. Example: "5 - 12" at index 2 has its hyphen
    ''' at 2, so "- 12" remains and "3 " is prefixed, giving "3 - 12".
    ''' </summary>
    Private Sub ReDoItens(ByVal IndexItemSelected As Integer)
        Dim item As String
        Dim intIndex As Integer

        Try
            Do While IndexItemSelected < lstData.Items.Count
                item = Me.lstData.Items.Item(IndexItemSelected)
                intIndex = item.IndexOf("-"c)
                item = item.Remove(0, intIndex)
                item = item.Insert(0, IndexItemSelected + 1 & " ")
                ' The new text goes in at the same index and pushes the old entry down one. After
                ' the counter advances, RemoveAt deletes that old entry, so the count never
                ' changes and the loop stops at the end of the list.
                Me.lstData.Items.Insert(IndexItemSelected, item)
                IndexItemSelected += 1
                Me.lstData.Items.RemoveAt(IndexItemSelected)
            Loop
        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the selected entry with a typed value and keeps its number. The value passes
    ''' through Applique but is not trimmed the way AddItem trims.
    ''' </summary>
    Private Sub cmdModify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdModify.Click
        Dim IndexSelect As Integer
        Dim Msg As String
        Dim MsgErr As String = strMsg_Prompt_1 & vbNewLine & strMsg_Prompt_2 & vbNewLine & strTryAgain
        Dim DataITEM As String

        IndexSelect = Me.lstData.SelectedIndex

        Try
            If Me.lstData.SelectedIndex <> -1 Then
                Do
                    Msg = INPUTDATA(strTypeData, strTitle)
                    If Msg = "Cancel" Then
                        Exit Sub
                    End If
                    If Msg = "Error" Then
                        MsgBox(MsgErr, MsgBoxStyle.Exclamation, strMsg_Title)
                    End If
                Loop While Msg = "Error"
                Applique(Msg)
                DataITEM = Msg.Insert(0, (IndexSelect + 1) & " - ")
                ' Inserting at the selected index and then removing the entry pushed to index + 1
                ' keeps the replacement in the same place.
                Me.lstData.Items.Insert(IndexSelect, DataITEM)
                Me.lstData.Items.RemoveAt(IndexSelect + 1)
                Me.blnSaved = False
            End If
        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Shows an input box and classifies the answer. Empty text, which is also what Cancel gives,
    ''' returns "Cancel"; text that Double.TryParse rejects returns "Error" with a beep; anything
    ''' else comes back unchanged. Callers repeat the prompt on "Error".
    ''' </summary>
    Private Function INPUTDATA(ByVal prompt As String, ByVal title As String) As String

        Dim ValueOK As Boolean
        Dim DblValue As Double
        Dim Msg As String

        '. prompt  - String to display in the dialog box
        '. title   - Text to display in the title bar

        Try
            Msg = InputBox(prompt, title)

            If Msg = "" Then
                Msg = "Cancel"
            Else
                ' TryParse uses the current culture, so which separator it accepts depends on the
                ' active language.
                ValueOK = Double.TryParse(Msg, DblValue)
                If ValueOK = False Then
                    Msg = "Error"
                    Beep()
                End If
            End If

            Return Msg
        Catch Exp As Exception
            Msg = "Error"
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
            Return Msg
        End Try

    End Function

    ''' <summary>
    ''' Writes the result text under a header, but only after the data has been saved (blnSaved) and
    ''' only when the result is not empty. The default file name comes from the result caption
    ''' through ArqName.
    ''' </summary>
    Private Sub cmdSaveResult_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveResult.Click

        Dim fileName As String = ArqName(Me.grbResult.Text)
        Dim tmpBuff As String = ""
        Dim Data As Date = Today


        Try
            If Me.blnSaved = False Then
                MsgBox(strMsgSaveRes_1a & vbNewLine & strMsgSaveRes_1b, MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            With SaveFileDialog1
                .AddExtension = True
                .CheckPathExists = True
                .CreatePrompt = False
                .OverwritePrompt = True
                .ValidateNames = True
                .ShowHelp = True
                .DefaultExt = "txt"
                .FileName = fileName
                .Filter = "Text files (*.txt)|*.txt|All files|*.*"
                .FilterIndex = 1
                If Me.txtResult.Text = "" Then
                    MsgBox(strMsgSaveRes_2a, MsgBoxStyle.Critical, strMsgSaveRes_2b)
                    Exit Sub
                End If

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    ' The file holds the date, a header, the data caption and the result text.
                    ' WriteAllText with False overwrites any existing file.
                    tmpBuff = Data.Date & vbTab & "***Stability Check***" & vbNewLine & strBy & " " & strMyName & " - www.university.example/pessoal/developer" & vbNewLine

                    tmpBuff &= vbNewLine & vbTab & vbTab & "* * * " & strResult & "* * * " & vbNewLine & vbNewLine

                    tmpBuff &= strFile & grbData.Text & vbNewLine & vbNewLine

                    tmpBuff &= txtResult.Text

                    My.Computer.FileSystem.WriteAllText(.FileName, tmpBuff, False)
                    Me.grbResult.Text = strResult & ": ...\" & ArqName(.FileName)
                    Me.blnSaveResult = True
                End If
            End With


        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Asks about unsaved data and then about unsaved results. Answering No to either focuses the
    ''' matching save button and returns. Otherwise the settings are stored and End stops the
    ''' process at once.
    ''' </summary>
    Private Sub EndProgram()

        Dim Msg As MsgBoxResult

        Try
            If Me.blnSaved = False Then
                Msg = MsgBox(strMsgEnd_1 & vbNewLine & strMsgEnd_Cont & vbNewLine & vbNewLine & "     " & strMsgEnd_Y & vbNewLine & "     " & strMsgEnd_N, MsgBoxStyle.YesNo, strMsgEnd_Title_1)
                If Msg = MsgBoxResult.No Then
                    Me.cmdSave.Focus()
                    Exit Sub
                End If
            End If

            If Me.blnSaveResult = False Then
                Msg = MsgBox(strMsgEnd_2 & vbNewLine & strMsgEnd_Cont & vbNewLine & vbNewLine & "    " & strMsgEnd_Y & vbNewLine & "    " & strMsgEnd_N, MsgBoxStyle.YesNo, strMsgEnd_Title_2)
                If Msg = MsgBoxResult.No Then
                    Me.cmdSaveResult.Focus()
                    Exit Sub
                End If
            End If

            SAVE_Settings()

            End

        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click
        EndProgram()
    End Sub


    ''' <summary>
    ''' Loads a data file only into an empty list; otherwise strErro1a/b is shown. The expected
    ''' layout is the one SaveData writes: a header, "#", entries separated by line breaks, then "@"
    ''' and a culture name.
    ''' </summary>
    Private Sub OpenData()

        Dim Total As String
        Dim AtPosition As Integer = 0
        Dim D As Integer = 0
        Dim strBuffer As String
        Dim Items() As String

        Try

            Dim LineBreak() As String = {vbNewLine}
            If Me.lstData.Items.Count = 0 Then
                With OpenFileDialog1
                    .CheckFileExists = True 'Verifica se o arquivo existe
                    .CheckPathExists = True 'Verifica se a pasta existe
                    .DefaultExt = "txt" 'Extenção padrão do arquivo = txt
                    .DereferenceLinks = True 'Retorna o arquivo a qual o atalho faz referência
                    .Filter = "Text files (*.txt)|*.txt|All files|*.*"
                    .Multiselect = False 'Múltiplos arquivos (Default = False)
                    .RestoreDirectory = True 'Restaura o caminho atual antes de fechar a janela de abertura
                    .ShowHelp = True 'Mostrar o HelpButton
                    .ShowReadOnly = False 'Tem que estar desativado para mostrar o ReadOnlyChecked = False
                    .ReadOnlyChecked = False 'Somente leitura
                    .Title = strOpenDataTitle
                    .ValidateNames = True 'Valida o nome do arquivo

                    If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Try
                            Total = My.Computer.FileSystem.ReadAllText(.FileName)
                            strBuffer = Total
                            ' The text after the last "@" is taken as the culture name, and a file
                            ' without "@" is rejected. Only "pt-BR" and "en-US" switch the
                            ' language; any other name keeps the current one.
                            AtPosition = strBuffer.LastIndexOf("@"c) + 1 'Pegar o Idioma do arquivo!!!
                            If AtPosition = 0 Then
                                MsgBox(strFileNoValid, MsgBoxStyle.Critical, strMsgOpenDataErr)
                                Me.grbData.Text = strData & ": ...\" & strFile & ".txt"
                                Exit Sub
                            End If

                            strBuffer = strBuffer.Remove(0, AtPosition)
                            If strBuffer = "pt-BR" Then
                                ChangeLanguage_PT_BR()
                            ElseIf strBuffer = "en-US" Then
                                ChangeLanguage_EN_US()
                            End If
                            ' The caption is set after the language change because
                            ' ChangeLanguage_EN_US resets grbData.Text to its default.
                            Me.grbData.Text = strData & ": ...\" & ArqName(.FileName)

                            D = Total.LastIndexOf("#"c) + 1
                            If D = 0 Then
                                MsgBox(strFileNoValid, MsgBoxStyle.Critical, strMsgOpenDataErr)
                                Me.grbData.Text = strData & ": ...\" & strFile & ".txt"
                                Exit Sub
                            End If

                            ' Keeps the text after the last "#", then cuts at the last "@",
                            ' leaving only the entry block. Example: "...#1 - 10", a line break,
                            ' "2 - 12@en-US" yields "1 - 10" and "2 - 12". Entries are added as
                            ' stored, numbers included, without renumbering.
                            Total = Total.Remove(0, D)

                            AtPosition = Total.LastIndexOf("@"c)

                            Total = Total.Remove(AtPosition)
                            Items = Total.Split(LineBreak, StringSplitOptions.None)

                            Me.lstData.Items.AddRange(Items)
                            Me.mnuToolsLang.Enabled = False

                        Catch Exp As Exception
                            ' Passed on to the outer handler, which shows the message.
                            Throw (Exp)
                        End Try
                    End If
                End With
            Else
                MsgBox(strErro1a & vbNewLine & strErro1b, MsgBoxStyle.Exclamation, strMsgOpenDataErr)
            End If
        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub mnuFileOpenData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpenData.Click
        OpenData()
    End Sub

    ''' <summary>
    ''' Writes the list as a header, "#", the entries joined by line breaks, then "@" and the
    ''' current culture name, which is the layout OpenData expects. An empty list is refused before
    ''' the dialog opens, and the default file name comes from the data caption.
    ''' </summary>
    Private Sub SaveData()
        Dim fileName As String = ArqName(Me.grbData.Text)
        Dim buffer As String = ""
        Dim Data As Date = Today
        Dim ItensTotal As Integer
        Dim I As Integer = 0

        Try
            With SaveFileDialog1
                .AddExtension = True
                .CheckPathExists = True
                .CreatePrompt = False
                .OverwritePrompt = True
                .ValidateNames = True
                .ShowHelp = True
                .DefaultExt = "txt"
                .FileName = fileName
                .Filter = "Text files (*.txt)|*.txt|All files|*.*"
                .FilterIndex = 1

                If Me.lstData.Items.Count = 0 Then
                    MsgBox(strMsgSaveData_1, MsgBoxStyle.Critical, strMsgSaveRes_2b)
                    Exit Sub
                End If

                If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                    buffer = Data.Date & vbTab & "*** Stability Check ***" & vbNewLine & strBy & " " & strMyName & " - www.developer.example" & vbNewLine & vbNewLine & "#"

                    ItensTotal = Me.lstData.Items.Count
                    If ItensTotal >= 2 Then
                        Do While I < ItensTotal - 1
                            buffer &= Me.lstData.Items(I) & vbNewLine
                            I += 1
                        Loop
                    End If

                    buffer &= Me.lstData.Items(I)


                    ' The culture name, such as "en-US", is what OpenData compares to pick the
                    ' language.
                    buffer &= "@" & System.Threading.Thread.CurrentThread.CurrentCulture.ToString
                    My.Computer.FileSystem.WriteAllText(.FileName, buffer, False)
                    Me.grbData.Text = strData & ": ...\" & ArqName(.FileName)
                    Me.blnSaved = True
                End If
            End With

        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub


    Private Sub mnuFileSaveDataAs_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSaveDataAs.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Builds an about message from the assembly information helpers and resource strings. The
    ''' LinkLabel only supplies text and is disposed after the message box closes.
    ''' </summary>
    Private Sub mnuAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Dim msg, NameProduct, NameCompany, Version As String
        Dim LinkPage As New System.Windows.Forms.LinkLabel

        Try
            Version = GetVersion()
            NameProduct = GetProductName()
            NameCompany = GetCompanyName()
            LinkPage.Text = strLinkPageVersion
            LinkPage.Parent = Me
            msg = NameProduct & vbNewLine
            msg &= strLabelVersion & " " & Version & " Beta" & vbNewLine
            msg &= strLabelCompany & " " & NameCompany & vbNewLine
            msg &= strDevelopedBy & " " & strMyName & " (" & strMyMail & ")" & vbNewLine

            msg &= "Jane Roe (jane.roe@example.com)" & vbNewLine
            msg &= vbNewLine
            msg &= strThanks & " John Doe" & vbNewLine
            msg &= vbNewLine
            msg &= strLabelNewVersion & vbNewLine
            msg &= vbTab & LinkPage.Text
            MsgBox(msg)
            LinkPage.Dispose()
        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub mnuToolsLangEN_US_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsLangEN_US.Click
        Try
            ' Language changes are refused while the list holds entries; the menu is disabled
            ' instead.
            If Me.lstData.Items.Count <> 0 Then
                Me.mnuToolsLang.Enabled = False
                Exit Sub
            Else
                ChangeLanguage_EN_US()
            End If
        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    Private Sub mnuToolsLangPT_BR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolsLangPT_BR.Click
        Try
            ' Same rule as the English item: no switch while the list has entries.
            If Me.lstData.Items.Count <> 0 Then
                Me.mnuToolsLang.Enabled = False
                Exit Sub
            Else
                Me.ChangeLanguage_PT_BR()
            End If
        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Restores the two session counts and the language stored by SAVE_Settings. A language other
    ''' than the two known names leaves the form's texts as they are.
    ''' </summary>
    Private Sub frmStabilityCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim sLanguage As String

        Try
            sLanguage = My.Settings.Language
            Me.mtxtSessions.Text = My.Settings.SessionsSchoenfeld
            Me.mtxtSessions1.Text = My.Settings.SessionsVariations
            If sLanguage = "pt-BR" Then
                ChangeLanguage_PT_BR()
            ElseIf sLanguage = "en-US" Then
                ChangeLanguage_EN_US()
            End If
        Catch Exp As Exception
            MsgBox(Exp.Message, MsgBoxStyle.Exclamation, Me.Text)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the form, "en-US" and the menu to clsIdioma, checks this menu item and shows a flag
    ''' on the other one. It then reads Sep from the application culture at that moment and resets
    ''' the data caption.
    ''' </summary>
    Private Sub ChangeLanguage_EN_US()
        Dim F As New clsIdioma(Me, "en-US", Me.mnuMyMenu)
        Me.mnuToolsLangPT_BR.Checked = False
        Me.mnuToolsLangPT_BR.Image = My.Resources.flag_bra_ico1
        Me.mnuToolsLangEN_US.Checked = True
        Me.mnuToolsLangEN_US.Image = Nothing
        Sep = System.Windows.Forms.Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
        Me.grbData.Text = strData & ": ...\" & strFile & ".txt"

    End Sub

    ''' <summary>
    ''' The Portuguese counterpart, which unlike the English routine leaves the data caption
    ''' unchanged.
    ''' </summary>
    Private Sub ChangeLanguage_PT_BR()
        Dim F As New clsIdioma(Me, "pt-BR", Me.mnuMyMenu)
        Me.mnuToolsLangEN_US.Checked = False
        Me.mnuToolsLangEN_US.Image = My.Resources.flag_us_ico1
        Me.mnuToolsLangPT_BR.Checked = True
        Me.mnuToolsLangPT_BR.Image = Nothing
        Sep = System.Windows.Forms.Application.CurrentCulture.NumberFormat.NumberDecimalSeparator
    End Sub

    ''' <summary>
    ''' Stores the current thread culture name and the raw text of both session boxes. It is called
    ''' after each completed calculation and before exit.
    ''' </summary>
    Private Sub SAVE_Settings()
        My.Settings.Language = System.Threading.Thread.CurrentThread.CurrentCulture.ToString
        My.Settings.SessionsSchoenfeld = Me.mtxtSessions.Text
        My.Settings.SessionsVariations = Me.mtxtSessions1.Text
        My.Settings.Save()

    End Sub

    ''' <summary>
    ''' Replaces every comma and period in the value with Sep, in place through ByRef. Example: with
    ''' Sep ",", "12.5" becomes "12,5".
    ''' </summary>
    Public Sub Applique(ByRef strValueCheck As String)
        Dim Aux As String = Replace(strValueCheck, ",", Sep)
        Aux = Replace(Aux, ".", Sep)
        strValueCheck = Aux
    End Sub

    Private Sub txtDataAdd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDataAdd.KeyDown
        If e.KeyCode = Keys.Enter Then
            Applique("txtDataAdd")
        End If
    End Sub

    Private Sub txtDataAdd_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDataAdd.TextChanged
        ' A lone separator becomes "0" plus the separator. Text that IsNumeric rejects loses its
        ' last character with a beep, and because assigning Text raises TextChanged again, the
        ' shorter text is checked anew, so "12a" becomes "12".
        If Me.txtDataAdd.Text = CStr(Sep) Then
            Me.txtDataAdd.Text = "0" & Sep
            Me.txtDataAdd.SelectionStart = Len(Me.txtDataAdd.Text)
        Else
            If Not IsNumeric(Trim(Me.txtDataAdd.Text)) Then
                Beep()
                If Len(Me.txtDataAdd.Text) < 1 Then
                    Me.txtDataAdd.Text = ""
                Else
                    Me.txtDataAdd.Text = Strings.Left(Me.txtDataAdd.Text, Len(Me.txtDataAdd.Text) - 1)
                    Me.txtDataAdd.SelectionStart = Len(Me.txtDataAdd.Text)
                End If
            End If
        End If
    End Sub

    Private Sub TabCRes_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) Handles TabCRes.Selected
        ' Chart buttons appear only on the chart tab and the save and clean buttons only on the
        ' index tab, matched by tab name.
        If Me.TabCRes.SelectedTab.Name = "TabPgChart" Then
            Me.cmdSaveResult.Visible = False
            Me.cmdCleanResult.Visible = False
            Me.cmdLabelValue.Visible = True
            Me.cmdGridLineX.Visible = True
            Me.cmdGridLineY.Visible = True

        ElseIf Me.TabCRes.SelectedTab.Name = "TabPgIndex" Then
            Me.cmdSaveResult.Visible = True
            Me.cmdCleanResult.Visible = True
            Me.cmdLabelValue.Visible = False
            Me.cmdGridLineX.Visible = False
            Me.cmdGridLineY.Visible = False
        End If
    End Sub

    Private Sub cmdLabelValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLabelValue.Click
        ' Toggles the value labels that cmdCalculate turns on.
        If Me.Chart1.Series("Series1").IsValueShownAsLabel = True Then
            Me.Chart1.Series("Series1").IsValueShownAsLabel = False
        ElseIf Me.Chart1.Series("Series1").IsValueShownAsLabel = False Then
            Me.Chart1.Series("Series1").IsValueShownAsLabel = True

        End If
    End Sub

    Private Sub cmdGridLineX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGridLineX.Click
        ' Toggles the vertical grid lines of the chart area.
        If Me.Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = True Then
            Me.Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = False
        Else
            Me.Chart1.ChartAreas("ChartArea1").AxisX.MajorGrid.Enabled = True
        End If
    End Sub

    Private Sub cmdGridLineY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdGridLineY.Click
        ' Toggles the horizontal grid lines of the chart area.
        If Me.Chart1.ChartAreas("ChartArea1").AxisY.MajorGrid.Enabled = True Then
            Me.Chart1.ChartAreas("ChartArea1").AxisY.MajorGrid.Enabled = False
        Else
            Me.Chart1.ChartAreas("ChartArea1").AxisY.MajorGrid.Enabled = True
        End If
    End Sub

End Class
