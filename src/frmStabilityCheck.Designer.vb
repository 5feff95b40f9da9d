<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStabilityCheck
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStabilityCheck))
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim CustomLabel1 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.grbData = New System.Windows.Forms.GroupBox()
        Me.txtDataAdd = New System.Windows.Forms.TextBox()
        Me.cmdModify = New System.Windows.Forms.Button()
        Me.cmdAddItem = New System.Windows.Forms.Button()
        Me.cmdOpen = New System.Windows.Forms.Button()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdRemove = New System.Windows.Forms.Button()
        Me.cmdCleanData = New System.Windows.Forms.Button()
        Me.lstData = New System.Windows.Forms.ListBox()
        Me.cmdAdd = New System.Windows.Forms.Button()
        Me.grbCriteria = New System.Windows.Forms.GroupBox()
        Me.chkConsecSessions = New System.Windows.Forms.CheckBox()
        Me.lblSessions1 = New System.Windows.Forms.Label()
        Me.mtxtSessions1 = New System.Windows.Forms.MaskedTextBox()
        Me.lblSessions = New System.Windows.Forms.Label()
        Me.mtxtSessions = New System.Windows.Forms.MaskedTextBox()
        Me.chkSchoenfeld = New System.Windows.Forms.CheckBox()
        Me.cmdClose = New System.Windows.Forms.Button()
        Me.lblDeveloper = New System.Windows.Forms.LinkLabel()
        Me.mnuMyMenu = New System.Windows.Forms.MenuStrip()
        Me.mnuFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileOpenData = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFileSaveDataAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFileExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTools = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsLang = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsLangEN_US = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuToolsLangPT_BR = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.cmdCalculate = New System.Windows.Forms.Button()
        Me.cmdCleanResult = New System.Windows.Forms.Button()
        Me.cmdSaveResult = New System.Windows.Forms.Button()
        Me.grbResult = New System.Windows.Forms.GroupBox()
        Me.cmdGridLineY = New System.Windows.Forms.Button()
        Me.cmdGridLineX = New System.Windows.Forms.Button()
        Me.cmdLabelValue = New System.Windows.Forms.Button()
        Me.TabCRes = New System.Windows.Forms.TabControl()
        Me.TabPgIndex = New System.Windows.Forms.TabPage()
        Me.txtResult = New System.Windows.Forms.TextBox()
        Me.TabPgChart = New System.Windows.Forms.TabPage()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.grbData.SuspendLayout()
        Me.grbCriteria.SuspendLayout()
        Me.mnuMyMenu.SuspendLayout()
        Me.grbResult.SuspendLayout()
        Me.TabCRes.SuspendLayout()
        Me.TabPgIndex.SuspendLayout()
        Me.TabPgChart.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SaveFileDialog1
        '
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'grbData
        '
        Me.grbData.Controls.Add(Me.txtDataAdd)
        Me.grbData.Controls.Add(Me.cmdModify)
        Me.grbData.Controls.Add(Me.cmdAddItem)
        Me.grbData.Controls.Add(Me.cmdOpen)
        Me.grbData.Controls.Add(Me.cmdSave)
        Me.grbData.Controls.Add(Me.cmdRemove)
        Me.grbData.Controls.Add(Me.cmdCleanData)
        Me.grbData.Controls.Add(Me.lstData)
        Me.grbData.Controls.Add(Me.cmdAdd)
        resources.ApplyResources(Me.grbData, "grbData")
        Me.grbData.Name = "grbData"
        Me.grbData.TabStop = False
        '
        'txtDataAdd
        '
        resources.ApplyResources(Me.txtDataAdd, "txtDataAdd")
        Me.txtDataAdd.Name = "txtDataAdd"
        '
        'cmdModify
        '
        resources.ApplyResources(Me.cmdModify, "cmdModify")
        Me.cmdModify.Name = "cmdModify"
        Me.cmdModify.UseVisualStyleBackColor = True
        '
        'cmdAddItem
        '
        resources.ApplyResources(Me.cmdAddItem, "cmdAddItem")
        Me.cmdAddItem.Name = "cmdAddItem"
        Me.cmdAddItem.UseVisualStyleBackColor = True
        '
        'cmdOpen
        '
        resources.ApplyResources(Me.cmdOpen, "cmdOpen")
        Me.cmdOpen.Name = "cmdOpen"
        Me.cmdOpen.UseVisualStyleBackColor = True
        '
        'cmdSave
        '
        resources.ApplyResources(Me.cmdSave, "cmdSave")
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.UseVisualStyleBackColor = True
        '
        'cmdRemove
        '
        resources.ApplyResources(Me.cmdRemove, "cmdRemove")
        Me.cmdRemove.Name = "cmdRemove"
        Me.cmdRemove.UseVisualStyleBackColor = True
        '
        'cmdCleanData
        '
        resources.ApplyResources(Me.cmdCleanData, "cmdCleanData")
        Me.cmdCleanData.Name = "cmdCleanData"
        Me.cmdCleanData.UseVisualStyleBackColor = True
        '
        'lstData
        '
        Me.lstData.FormattingEnabled = True
        resources.ApplyResources(Me.lstData, "lstData")
        Me.lstData.Name = "lstData"
        '
        'cmdAdd
        '
        resources.ApplyResources(Me.cmdAdd, "cmdAdd")
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.UseVisualStyleBackColor = True
        '
        'grbCriteria
        '
        Me.grbCriteria.Controls.Add(Me.chkConsecSessions)
        Me.grbCriteria.Controls.Add(Me.lblSessions1)
        Me.grbCriteria.Controls.Add(Me.mtxtSessions1)
        Me.grbCriteria.Controls.Add(Me.lblSessions)
        Me.grbCriteria.Controls.Add(Me.mtxtSessions)
        Me.grbCriteria.Controls.Add(Me.chkSchoenfeld)
        resources.ApplyResources(Me.grbCriteria, "grbCriteria")
        Me.grbCriteria.Name = "grbCriteria"
        Me.grbCriteria.TabStop = False
        '
        'chkConsecSessions
        '
        resources.ApplyResources(Me.chkConsecSessions, "chkConsecSessions")
        Me.chkConsecSessions.Checked = True
        Me.chkConsecSessions.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkConsecSessions.Name = "chkConsecSessions"
        Me.chkConsecSessions.UseVisualStyleBackColor = True
        '
        'lblSessions1
        '
        resources.ApplyResources(Me.lblSessions1, "lblSessions1")
        Me.lblSessions1.Name = "lblSessions1"
        '
        'mtxtSessions1
        '
        resources.ApplyResources(Me.mtxtSessions1, "mtxtSessions1")
        Me.mtxtSessions1.Name = "mtxtSessions1"
        '
        'lblSessions
        '
        resources.ApplyResources(Me.lblSessions, "lblSessions")
        Me.lblSessions.Name = "lblSessions"
        '
        'mtxtSessions
        '
        Me.mtxtSessions.BeepOnError = True
        resources.ApplyResources(Me.mtxtSessions, "mtxtSessions")
        Me.mtxtSessions.Name = "mtxtSessions"
        '
        'chkSchoenfeld
        '
        resources.ApplyResources(Me.chkSchoenfeld, "chkSchoenfeld")
        Me.chkSchoenfeld.Checked = True
        Me.chkSchoenfeld.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkSchoenfeld.Name = "chkSchoenfeld"
        Me.chkSchoenfeld.UseVisualStyleBackColor = True
        '
        'cmdClose
        '
        resources.ApplyResources(Me.cmdClose, "cmdClose")
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.UseVisualStyleBackColor = True
        '
        'lblDeveloper
        '
        resources.ApplyResources(Me.lblDeveloper, "lblDeveloper")
        Me.lblDeveloper.Name = "lblDeveloper"
        Me.lblDeveloper.TabStop = True
        '
        'mnuMyMenu
        '
        Me.mnuMyMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFile, Me.mnuTools, Me.mnuAbout})
        resources.ApplyResources(Me.mnuMyMenu, "mnuMyMenu")
        Me.mnuMyMenu.Name = "mnuMyMenu"
        '
        'mnuFile
        '
        Me.mnuFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFileOpenData, Me.mnuFileSaveDataAs, Me.ToolStripSeparator1, Me.mnuFileExit})
        Me.mnuFile.Name = "mnuFile"
        resources.ApplyResources(Me.mnuFile, "mnuFile")
        '
        'mnuFileOpenData
        '
        Me.mnuFileOpenData.Name = "mnuFileOpenData"
        resources.ApplyResources(Me.mnuFileOpenData, "mnuFileOpenData")
        '
        'mnuFileSaveDataAs
        '
        Me.mnuFileSaveDataAs.Name = "mnuFileSaveDataAs"
        resources.ApplyResources(Me.mnuFileSaveDataAs, "mnuFileSaveDataAs")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'mnuFileExit
        '
        Me.mnuFileExit.Name = "mnuFileExit"
        resources.ApplyResources(Me.mnuFileExit, "mnuFileExit")
        '
        'mnuTools
        '
        Me.mnuTools.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsLang})
        Me.mnuTools.Name = "mnuTools"
        resources.ApplyResources(Me.mnuTools, "mnuTools")
        '
        'mnuToolsLang
        '
        Me.mnuToolsLang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuToolsLangEN_US, Me.mnuToolsLangPT_BR})
        Me.mnuToolsLang.Name = "mnuToolsLang"
        resources.ApplyResources(Me.mnuToolsLang, "mnuToolsLang")
        '
        'mnuToolsLangEN_US
        '
        Me.mnuToolsLangEN_US.Name = "mnuToolsLangEN_US"
        resources.ApplyResources(Me.mnuToolsLangEN_US, "mnuToolsLangEN_US")
        '
        'mnuToolsLangPT_BR
        '
        Me.mnuToolsLangPT_BR.Name = "mnuToolsLangPT_BR"
        resources.ApplyResources(Me.mnuToolsLangPT_BR, "mnuToolsLangPT_BR")
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        resources.ApplyResources(Me.mnuAbout, "mnuAbout")
        '
        'cmdCalculate
        '
        resources.ApplyResources(Me.cmdCalculate, "cmdCalculate")
        Me.cmdCalculate.Name = "cmdCalculate"
        Me.cmdCalculate.UseVisualStyleBackColor = True
        '
        'cmdCleanResult
        '
        resources.ApplyResources(Me.cmdCleanResult, "cmdCleanResult")
        Me.cmdCleanResult.Name = "cmdCleanResult"
        Me.cmdCleanResult.UseVisualStyleBackColor = True
        '
        'cmdSaveResult
        '
        resources.ApplyResources(Me.cmdSaveResult, "cmdSaveResult")
        Me.cmdSaveResult.Name = "cmdSaveResult"
        Me.cmdSaveResult.UseVisualStyleBackColor = True
        '
        'grbResult
        '
        Me.grbResult.Controls.Add(Me.cmdGridLineY)
        Me.grbResult.Controls.Add(Me.cmdGridLineX)
        Me.grbResult.Controls.Add(Me.cmdLabelValue)
        Me.grbResult.Controls.Add(Me.TabCRes)
        Me.grbResult.Controls.Add(Me.cmdSaveResult)
        Me.grbResult.Controls.Add(Me.cmdCleanResult)
        Me.grbResult.Controls.Add(Me.cmdCalculate)
        resources.ApplyResources(Me.grbResult, "grbResult")
        Me.grbResult.Name = "grbResult"
        Me.grbResult.TabStop = False
        '
        'cmdGridLineY
        '
        resources.ApplyResources(Me.cmdGridLineY, "cmdGridLineY")
        Me.cmdGridLineY.Name = "cmdGridLineY"
        Me.cmdGridLineY.UseVisualStyleBackColor = True
        '
        'cmdGridLineX
        '
        resources.ApplyResources(Me.cmdGridLineX, "cmdGridLineX")
        Me.cmdGridLineX.Name = "cmdGridLineX"
        Me.cmdGridLineX.UseVisualStyleBackColor = True
        '
        'cmdLabelValue
        '
        resources.ApplyResources(Me.cmdLabelValue, "cmdLabelValue")
        Me.cmdLabelValue.Name = "cmdLabelValue"
        Me.cmdLabelValue.Tag = "0"
        Me.cmdLabelValue.UseVisualStyleBackColor = True
        '
        'TabCRes
        '
        Me.TabCRes.Controls.Add(Me.TabPgIndex)
        Me.TabCRes.Controls.Add(Me.TabPgChart)
        resources.ApplyResources(Me.TabCRes, "TabCRes")
        Me.TabCRes.Name = "TabCRes"
        Me.TabCRes.SelectedIndex = 0
        Me.TabCRes.Tag = ""
        '
        'TabPgIndex
        '
        resources.ApplyResources(Me.TabPgIndex, "TabPgIndex")
        Me.TabPgIndex.AccessibleRole = System.Windows.Forms.AccessibleRole.Text
        Me.TabPgIndex.Controls.Add(Me.txtResult)
        Me.TabPgIndex.Name = "TabPgIndex"
        Me.TabPgIndex.UseVisualStyleBackColor = True
        '
        'txtResult
        '
        Me.txtResult.AcceptsReturn = True
        Me.txtResult.AcceptsTab = True
        Me.txtResult.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.txtResult, "txtResult")
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ReadOnly = True
        '
        'TabPgChart
        '
        resources.ApplyResources(Me.TabPgChart, "TabPgChart")
        Me.TabPgChart.AccessibleRole = System.Windows.Forms.AccessibleRole.Text
        Me.TabPgChart.Controls.Add(Me.Chart1)
        Me.TabPgChart.Name = "TabPgChart"
        Me.TabPgChart.UseVisualStyleBackColor = True
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.Transparent
        CustomLabel1.Text = "Sessões"
        ChartArea2.AxisX.CustomLabels.Add(CustomLabel1)
        ChartArea2.AxisX.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea2.AxisX.LineWidth = 3
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.LineWidth = 3
        ChartArea2.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea2)
        Legend2.Enabled = False
        Legend2.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend2)
        resources.ApplyResources(Me.Chart1, "Chart1")
        Me.Chart1.Name = "Chart1"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.IsValueShownAsLabel = True
        Series2.IsVisibleInLegend = False
        Series2.Legend = "Legend1"
        Series2.MarkerBorderColor = System.Drawing.Color.Black
        Series2.MarkerColor = System.Drawing.Color.Black
        Series2.MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Circle
        Series2.Name = "Series1"
        Me.Chart1.Series.Add(Series2)
        Title2.Name = "Title1"
        Title2.Visible = False
        Me.Chart1.Titles.Add(Title2)
        '
        'frmStabilityCheck
        '
        Me.AcceptButton = Me.cmdAdd
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.lblDeveloper)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.grbResult)
        Me.Controls.Add(Me.grbCriteria)
        Me.Controls.Add(Me.grbData)
        Me.Controls.Add(Me.mnuMyMenu)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MainMenuStrip = Me.mnuMyMenu
        Me.MaximizeBox = False
        Me.Name = "frmStabilityCheck"
        Me.grbData.ResumeLayout(False)
        Me.grbData.PerformLayout()
        Me.grbCriteria.ResumeLayout(False)
        Me.grbCriteria.PerformLayout()
        Me.mnuMyMenu.ResumeLayout(False)
        Me.mnuMyMenu.PerformLayout()
        Me.grbResult.ResumeLayout(False)
        Me.TabCRes.ResumeLayout(False)
        Me.TabPgIndex.ResumeLayout(False)
        Me.TabPgIndex.PerformLayout()
        Me.TabPgChart.ResumeLayout(False)
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents grbData As System.Windows.Forms.GroupBox
    Friend WithEvents cmdOpen As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdRemove As System.Windows.Forms.Button
    Friend WithEvents cmdCleanData As System.Windows.Forms.Button
    Friend WithEvents lstData As System.Windows.Forms.ListBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents grbCriteria As System.Windows.Forms.GroupBox
    Friend WithEvents lblSessions As System.Windows.Forms.Label
    Friend WithEvents mtxtSessions As System.Windows.Forms.MaskedTextBox
    Friend WithEvents chkSchoenfeld As System.Windows.Forms.CheckBox
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents mtxtSessions1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblSessions1 As System.Windows.Forms.Label
    Friend WithEvents chkConsecSessions As System.Windows.Forms.CheckBox
    Friend WithEvents lblDeveloper As System.Windows.Forms.LinkLabel
    Friend WithEvents cmdAddItem As System.Windows.Forms.Button
    Friend WithEvents cmdModify As System.Windows.Forms.Button
    Friend WithEvents mnuMyMenu As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileOpenData As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileSaveDataAs As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsLang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsLangEN_US As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolsLangPT_BR As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtDataAdd As System.Windows.Forms.TextBox
    Friend WithEvents cmdCalculate As System.Windows.Forms.Button
    Friend WithEvents cmdCleanResult As System.Windows.Forms.Button
    Friend WithEvents cmdSaveResult As System.Windows.Forms.Button
    Friend WithEvents grbResult As System.Windows.Forms.GroupBox
    Friend WithEvents TabCRes As System.Windows.Forms.TabControl
    Friend WithEvents TabPgIndex As System.Windows.Forms.TabPage
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents TabPgChart As System.Windows.Forms.TabPage
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents cmdLabelValue As System.Windows.Forms.Button
    Friend WithEvents cmdGridLineX As System.Windows.Forms.Button
    Friend WithEvents cmdGridLineY As System.Windows.Forms.Button

End Class
