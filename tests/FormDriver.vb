Imports System.IO
Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the real main form as a user does: fields, buttons and menu items, with its message
''' boxes, input boxes and file dialogs answered from a Windows Forms timer.
''' </summary>
Friend Module FormDriver

    ''' <summary>Opens the main window with these stored settings, as the program starts.</summary>
    Function OpenMainForm(Optional ByVal Language As String = "en-US", Optional ByVal Sessions As String = "6", Optional ByVal Sessions1 As String = "3") As frmStabilityCheck
        My.Settings.Language = Language
        My.Settings.SessionsSchoenfeld = Sessions
        My.Settings.SessionsVariations = Sessions1
        Dim Form As New frmStabilityCheck()
        Form.Show()
        Application.DoEvents()
        Return Form
    End Function

    Sub AddValues(ByVal Form As frmStabilityCheck, ParamArray Values() As String)
        For Each Value As String In Values
            Form.txtDataAdd.Text = Value
            Form.cmdAdd.PerformClick()
        Next
    End Sub

    Function Items(ByVal Form As frmStabilityCheck) As String()
        Return Form.lstData.Items.Cast(Of String)().ToArray()
    End Function

    Function TempFile(ByVal Name As String) As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "StabilityCheckTests", Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        Return Path.Combine(Folder, Name)
    End Function

    ''' <summary>
    ''' Runs Action and answers each dialog that it opens with the next reply: the text of a button
    ''' to press ("Yes", "No", "OK", "Cancel"), or "=" and the text to type into an input box or a
    ''' file dialog's name field before its OK, Save or Open. Returns the dialogs' messages.
    ''' </summary>
    Function Answering(ByVal Action As Action, ParamArray Replies() As String) As List(Of String)
        Dim Messages As New List(Of String)
        Dim Pending As New Queue(Of String)(Replies)
        Dim Answered As New HashSet(Of Form)
        Dim Timer As New Timer With {.Interval = 50}
        AddHandler Timer.Tick,
            Sub()
                For Each Dialog As Form In Application.OpenForms
                    If TypeOf Dialog Is frmStabilityCheck OrElse Not Dialog.Visible OrElse Answered.Contains(Dialog) Then Continue For
                    Answered.Add(Dialog)
                    Dim Field As FieldInfo = Dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    Messages.Add(If(Field Is Nothing, Dialog.Text, CStr(Field.GetValue(Dialog))))
                    Reply(Dialog, If(Pending.Count > 0, Pending.Dequeue(), "Cancel"))
                    Exit For
                Next
            End Sub
        Timer.Start()
        Try
            Action()
        Finally
            Timer.Dispose()
        End Try
        Assert.Empty(Pending)
        Return Messages
    End Function

    Private Sub Reply(ByVal Dialog As Form, ByVal Answer As String)
        Dim Controls As List(Of Control) = AllControls(Dialog)
        If Answer.StartsWith("=") Then
            Dim Field As Control = Controls.First(Function(c) TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle = ComboBoxStyle.DropDown))
            Field.Text = Answer.Substring(1)
            Answer = If(Controls.Any(Function(c) c.Text = "Save"), "Save", If(Controls.Any(Function(c) c.Text = "Open"), "Open", "OK"))
        End If
        Dim Button As Button = Controls.OfType(Of Button)().FirstOrDefault(Function(b) b.Text = Answer)
        If Button Is Nothing Then Dialog.Close() Else Button.PerformClick()
    End Sub

    Private Function AllControls(ByVal Parent As Control) As List(Of Control)
        Dim Found As New List(Of Control)
        For Each Child As Control In Parent.Controls
            Found.Add(Child)
            Found.AddRange(AllControls(Child))
        Next
        Return Found
    End Function

End Module
