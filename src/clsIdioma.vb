Imports System.ComponentModel
Imports System.Globalization
Imports System.Threading

''' <summary>
''' Switches the program to a language: makes the culture the thread's and the application's, then
''' applies the form's resources for it again to the form, its controls and its menu items.
''' </summary>
Public Class clsIdioma

    Private ReadOnly Resources As ComponentResourceManager

    Public Sub New(ByVal Form As Form, ByVal CultureName As String, ByVal Menu As MenuStrip)
        Dim Culture As New CultureInfo(CultureName)
        Thread.CurrentThread.CurrentCulture = Culture
        Thread.CurrentThread.CurrentUICulture = Culture
        ' Mono keeps the application's culture apart from the thread's, and the form reads Sep from it.
        Application.CurrentCulture = Culture

        Resources = New ComponentResourceManager(Form.GetType())
        Resources.ApplyResources(Form, "$this")
        ApplyToControls(Form.Controls)
        ApplyToItems(Menu.Items)
    End Sub

    Private Sub ApplyToControls(ByVal Controls As Control.ControlCollection)
        For Each Ctrl As Control In Controls
            Dim Text As String = Ctrl.Text
            Resources.ApplyResources(Ctrl, Ctrl.Name)
            ' Mono's MaskedTextBox clears its text whenever its Mask is set, even to the same mask.
            If TypeOf Ctrl Is MaskedTextBox Then Ctrl.Text = Text
            ApplyToControls(Ctrl.Controls)
        Next
    End Sub

    Private Sub ApplyToItems(ByVal Items As ToolStripItemCollection)
        For Each Item As ToolStripItem In Items
            Resources.ApplyResources(Item, Item.Name)
            If TypeOf Item Is ToolStripMenuItem Then ApplyToItems(CType(Item, ToolStripMenuItem).DropDownItems)
        Next
    End Sub

End Class
