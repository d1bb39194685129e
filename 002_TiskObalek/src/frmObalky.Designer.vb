<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObalky
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObalky))
        Me.btnPrintReport = New System.Windows.Forms.Button()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gbSenderText = New System.Windows.Forms.GroupBox()
        Me.txtSender = New System.Windows.Forms.TextBox()
        Me.cbPrintSender = New System.Windows.Forms.CheckBox()
        Me.AddreesEdit1 = New TiskObalek.addreesEdit()
        Me.gbRecipient = New System.Windows.Forms.GroupBox()
        Me.ucLenghtLeftReceiver = New RKControls.ucLenght()
        Me.ucLenghtTopReceiver = New RKControls.ucLenght()
        Me.btnSelectFontReceiver = New System.Windows.Forms.Button()
        Me.tbFontReceiver = New System.Windows.Forms.TextBox()
        Me.lblTopReceiver = New System.Windows.Forms.Label()
        Me.lblLeftReceiver = New System.Windows.Forms.Label()
        Me.gbSenderSetting = New System.Windows.Forms.GroupBox()
        Me.ucLenghtLeftSender = New RKControls.ucLenght()
        Me.ucLenghtTopSender = New RKControls.ucLenght()
        Me.tbFontSender = New System.Windows.Forms.TextBox()
        Me.btnSelectFontSender = New System.Windows.Forms.Button()
        Me.lblTopSender = New System.Windows.Forms.Label()
        Me.lblLeftSender = New System.Windows.Forms.Label()
        Me.gbEnvelopeSize = New System.Windows.Forms.GroupBox()
        Me.ucLenghtPageLeftMargin = New RKControls.ucLenght()
        Me.ucLenghtPageWidth = New RKControls.ucLenght()
        Me.ucLenghtPageHeight = New RKControls.ucLenght()
        Me.lblLeftMarginPageDescription = New System.Windows.Forms.Label()
        Me.lblPageHeight = New System.Windows.Forms.Label()
        Me.cbRotate90 = New System.Windows.Forms.CheckBox()
        Me.lblPageWidth = New System.Windows.Forms.Label()
        Me.lblComboEnvelopes = New System.Windows.Forms.Label()
        Me.btnRemoveTemplate = New System.Windows.Forms.Button()
        Me.cbEnvelopes = New System.Windows.Forms.ComboBox()
        Me.btnNewEnvelope = New System.Windows.Forms.Button()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.gbImage = New System.Windows.Forms.GroupBox()
        Me.ucLenghtWidthImage = New RKControls.ucLenght()
        Me.ucLenghtHeightImage = New RKControls.ucLenght()
        Me.ucLenghtLeftImage = New RKControls.ucLenght()
        Me.ucLenghtTopImage = New RKControls.ucLenght()
        Me.btnToScale = New System.Windows.Forms.Button()
        Me.btnToSize = New System.Windows.Forms.Button()
        Me.chkPrintLogo = New System.Windows.Forms.CheckBox()
        Me.txtImagePath = New System.Windows.Forms.TextBox()
        Me.lblHeightImage = New System.Windows.Forms.Label()
        Me.lblWidthImage = New System.Windows.Forms.Label()
        Me.btnChooseFileImage = New System.Windows.Forms.Button()
        Me.lblTopImage = New System.Windows.Forms.Label()
        Me.lblLeftImage = New System.Windows.Forms.Label()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.gbSenderText.SuspendLayout()
        Me.gbRecipient.SuspendLayout()
        Me.gbSenderSetting.SuspendLayout()
        Me.gbEnvelopeSize.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbImage.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnPrintReport
        '
        resources.ApplyResources(Me.btnPrintReport, "btnPrintReport")
        Me.btnPrintReport.Name = "btnPrintReport"
        Me.btnPrintReport.UseVisualStyleBackColor = True
        '
        'btnSaveSettings
        '
        resources.ApplyResources(Me.btnSaveSettings, "btnSaveSettings")
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.ToolTip1.SetToolTip(Me.btnCancel, resources.GetString("btnCancel.ToolTip"))
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'FontDialog1
        '
        Me.FontDialog1.Color = System.Drawing.SystemColors.ControlText
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage1.Controls.Add(Me.gbSenderText)
        Me.TabPage1.Controls.Add(Me.AddreesEdit1)
        Me.TabPage1.Controls.Add(Me.gbRecipient)
        Me.TabPage1.Controls.Add(Me.gbSenderSetting)
        Me.TabPage1.Controls.Add(Me.gbEnvelopeSize)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'gbSenderText
        '
        Me.gbSenderText.Controls.Add(Me.txtSender)
        Me.gbSenderText.Controls.Add(Me.cbPrintSender)
        resources.ApplyResources(Me.gbSenderText, "gbSenderText")
        Me.gbSenderText.Name = "gbSenderText"
        Me.gbSenderText.TabStop = False
        '
        'txtSender
        '
        resources.ApplyResources(Me.txtSender, "txtSender")
        Me.txtSender.Name = "txtSender"
        '
        'cbPrintSender
        '
        resources.ApplyResources(Me.cbPrintSender, "cbPrintSender")
        Me.cbPrintSender.Name = "cbPrintSender"
        Me.cbPrintSender.UseVisualStyleBackColor = True
        '
        'AddreesEdit1
        '
        Me.AddreesEdit1.AllowDrop = True
        Me.AddreesEdit1.BackColor = System.Drawing.SystemColors.Info
        Me.AddreesEdit1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.AddreesEdit1, "AddreesEdit1")
        Me.AddreesEdit1.Name = "AddreesEdit1"
        Me.AddreesEdit1.SelectionOnly = False
        '
        'gbRecipient
        '
        Me.gbRecipient.Controls.Add(Me.ucLenghtLeftReceiver)
        Me.gbRecipient.Controls.Add(Me.ucLenghtTopReceiver)
        Me.gbRecipient.Controls.Add(Me.btnSelectFontReceiver)
        Me.gbRecipient.Controls.Add(Me.tbFontReceiver)
        Me.gbRecipient.Controls.Add(Me.lblTopReceiver)
        Me.gbRecipient.Controls.Add(Me.lblLeftReceiver)
        resources.ApplyResources(Me.gbRecipient, "gbRecipient")
        Me.gbRecipient.Name = "gbRecipient"
        Me.gbRecipient.TabStop = False
        '
        'ucLenghtLeftReceiver
        '
        Me.ucLenghtLeftReceiver.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtLeftReceiver.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtLeftReceiver.DecimalPlaces = CType(2, Short)
        resources.ApplyResources(Me.ucLenghtLeftReceiver, "ucLenghtLeftReceiver")
        Me.ucLenghtLeftReceiver.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtLeftReceiver.Name = "ucLenghtLeftReceiver"
        Me.ucLenghtLeftReceiver.SelectedUnit = RKControls.ucLenght.UnitsLenght.Inch
        Me.ucLenghtLeftReceiver.Value_Inch_x_100 = 0.0R
        '
        'ucLenghtTopReceiver
        '
        Me.ucLenghtTopReceiver.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtTopReceiver.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtTopReceiver.DecimalPlaces = CType(2, Short)
        resources.ApplyResources(Me.ucLenghtTopReceiver, "ucLenghtTopReceiver")
        Me.ucLenghtTopReceiver.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtTopReceiver.Name = "ucLenghtTopReceiver"
        Me.ucLenghtTopReceiver.SelectedUnit = RKControls.ucLenght.UnitsLenght.Inch
        Me.ucLenghtTopReceiver.Value_Inch_x_100 = 0.0R
        '
        'btnSelectFontReceiver
        '
        resources.ApplyResources(Me.btnSelectFontReceiver, "btnSelectFontReceiver")
        Me.btnSelectFontReceiver.Name = "btnSelectFontReceiver"
        Me.btnSelectFontReceiver.UseVisualStyleBackColor = True
        '
        'tbFontReceiver
        '
        resources.ApplyResources(Me.tbFontReceiver, "tbFontReceiver")
        Me.tbFontReceiver.Name = "tbFontReceiver"
        Me.tbFontReceiver.ReadOnly = True
        '
        'lblTopReceiver
        '
        resources.ApplyResources(Me.lblTopReceiver, "lblTopReceiver")
        Me.lblTopReceiver.Name = "lblTopReceiver"
        '
        'lblLeftReceiver
        '
        resources.ApplyResources(Me.lblLeftReceiver, "lblLeftReceiver")
        Me.lblLeftReceiver.Name = "lblLeftReceiver"
        '
        'gbSenderSetting
        '
        Me.gbSenderSetting.Controls.Add(Me.ucLenghtLeftSender)
        Me.gbSenderSetting.Controls.Add(Me.ucLenghtTopSender)
        Me.gbSenderSetting.Controls.Add(Me.tbFontSender)
        Me.gbSenderSetting.Controls.Add(Me.btnSelectFontSender)
        Me.gbSenderSetting.Controls.Add(Me.lblTopSender)
        Me.gbSenderSetting.Controls.Add(Me.lblLeftSender)
        resources.ApplyResources(Me.gbSenderSetting, "gbSenderSetting")
        Me.gbSenderSetting.Name = "gbSenderSetting"
        Me.gbSenderSetting.TabStop = False
        '
        'ucLenghtLeftSender
        '
        Me.ucLenghtLeftSender.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtLeftSender.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtLeftSender.DecimalPlaces = CType(2, Short)
        resources.ApplyResources(Me.ucLenghtLeftSender, "ucLenghtLeftSender")
        Me.ucLenghtLeftSender.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtLeftSender.Name = "ucLenghtLeftSender"
        Me.ucLenghtLeftSender.SelectedUnit = RKControls.ucLenght.UnitsLenght.Inch
        Me.ucLenghtLeftSender.Value_Inch_x_100 = 0.0R
        '
        'ucLenghtTopSender
        '
        Me.ucLenghtTopSender.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtTopSender.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtTopSender.DecimalPlaces = CType(2, Short)
        resources.ApplyResources(Me.ucLenghtTopSender, "ucLenghtTopSender")
        Me.ucLenghtTopSender.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtTopSender.Name = "ucLenghtTopSender"
        Me.ucLenghtTopSender.SelectedUnit = RKControls.ucLenght.UnitsLenght.Inch
        Me.ucLenghtTopSender.Value_Inch_x_100 = 0.0R
        '
        'tbFontSender
        '
        resources.ApplyResources(Me.tbFontSender, "tbFontSender")
        Me.tbFontSender.Name = "tbFontSender"
        Me.tbFontSender.ReadOnly = True
        '
        'btnSelectFontSender
        '
        resources.ApplyResources(Me.btnSelectFontSender, "btnSelectFontSender")
        Me.btnSelectFontSender.Name = "btnSelectFontSender"
        Me.btnSelectFontSender.UseVisualStyleBackColor = True
        '
        'lblTopSender
        '
        resources.ApplyResources(Me.lblTopSender, "lblTopSender")
        Me.lblTopSender.Name = "lblTopSender"
        '
        'lblLeftSender
        '
        resources.ApplyResources(Me.lblLeftSender, "lblLeftSender")
        Me.lblLeftSender.Name = "lblLeftSender"
        '
        'gbEnvelopeSize
        '
        Me.gbEnvelopeSize.Controls.Add(Me.ucLenghtPageLeftMargin)
        Me.gbEnvelopeSize.Controls.Add(Me.ucLenghtPageWidth)
        Me.gbEnvelopeSize.Controls.Add(Me.ucLenghtPageHeight)
        Me.gbEnvelopeSize.Controls.Add(Me.lblLeftMarginPageDescription)
        Me.gbEnvelopeSize.Controls.Add(Me.lblPageHeight)
        Me.gbEnvelopeSize.Controls.Add(Me.cbRotate90)
        Me.gbEnvelopeSize.Controls.Add(Me.lblPageWidth)
        Me.gbEnvelopeSize.Controls.Add(Me.lblComboEnvelopes)
        Me.gbEnvelopeSize.Controls.Add(Me.btnRemoveTemplate)
        Me.gbEnvelopeSize.Controls.Add(Me.cbEnvelopes)
        Me.gbEnvelopeSize.Controls.Add(Me.btnNewEnvelope)
        resources.ApplyResources(Me.gbEnvelopeSize, "gbEnvelopeSize")
        Me.gbEnvelopeSize.Name = "gbEnvelopeSize"
        Me.gbEnvelopeSize.TabStop = False
        '
        'ucLenghtPageLeftMargin
        '
        Me.ucLenghtPageLeftMargin.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtPageLeftMargin.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtPageLeftMargin.DecimalPlaces = CType(2, Short)
        resources.ApplyResources(Me.ucLenghtPageLeftMargin, "ucLenghtPageLeftMargin")
        Me.ucLenghtPageLeftMargin.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtPageLeftMargin.Name = "ucLenghtPageLeftMargin"
        Me.ucLenghtPageLeftMargin.SelectedUnit = RKControls.ucLenght.UnitsLenght.Inch
        Me.ucLenghtPageLeftMargin.Value_Inch_x_100 = 0.0R
        '
        'ucLenghtPageWidth
        '
        Me.ucLenghtPageWidth.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtPageWidth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtPageWidth.DecimalPlaces = CType(2, Short)
        resources.ApplyResources(Me.ucLenghtPageWidth, "ucLenghtPageWidth")
        Me.ucLenghtPageWidth.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtPageWidth.Name = "ucLenghtPageWidth"
        Me.ucLenghtPageWidth.SelectedUnit = RKControls.ucLenght.UnitsLenght.Inch
        Me.ucLenghtPageWidth.Value_Inch_x_100 = 0.0R
        '
        'ucLenghtPageHeight
        '
        Me.ucLenghtPageHeight.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtPageHeight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtPageHeight.DecimalPlaces = CType(2, Short)
        resources.ApplyResources(Me.ucLenghtPageHeight, "ucLenghtPageHeight")
        Me.ucLenghtPageHeight.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtPageHeight.Name = "ucLenghtPageHeight"
        Me.ucLenghtPageHeight.SelectedUnit = RKControls.ucLenght.UnitsLenght.Inch
        Me.ucLenghtPageHeight.Value_Inch_x_100 = 0.0R
        '
        'lblLeftMarginPageDescription
        '
        resources.ApplyResources(Me.lblLeftMarginPageDescription, "lblLeftMarginPageDescription")
        Me.lblLeftMarginPageDescription.Name = "lblLeftMarginPageDescription"
        '
        'lblPageHeight
        '
        resources.ApplyResources(Me.lblPageHeight, "lblPageHeight")
        Me.lblPageHeight.Name = "lblPageHeight"
        '
        'cbRotate90
        '
        resources.ApplyResources(Me.cbRotate90, "cbRotate90")
        Me.cbRotate90.Checked = True
        Me.cbRotate90.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbRotate90.Name = "cbRotate90"
        Me.ToolTip1.SetToolTip(Me.cbRotate90, resources.GetString("cbRotate90.ToolTip"))
        Me.cbRotate90.UseVisualStyleBackColor = True
        '
        'lblPageWidth
        '
        resources.ApplyResources(Me.lblPageWidth, "lblPageWidth")
        Me.lblPageWidth.Name = "lblPageWidth"
        '
        'lblComboEnvelopes
        '
        resources.ApplyResources(Me.lblComboEnvelopes, "lblComboEnvelopes")
        Me.lblComboEnvelopes.Name = "lblComboEnvelopes"
        '
        'btnRemoveTemplate
        '
        resources.ApplyResources(Me.btnRemoveTemplate, "btnRemoveTemplate")
        Me.btnRemoveTemplate.Name = "btnRemoveTemplate"
        Me.ToolTip1.SetToolTip(Me.btnRemoveTemplate, resources.GetString("btnRemoveTemplate.ToolTip"))
        Me.btnRemoveTemplate.UseVisualStyleBackColor = True
        '
        'cbEnvelopes
        '
        Me.cbEnvelopes.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.cbEnvelopes.DisplayMember = "Page_ID"
        Me.cbEnvelopes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbEnvelopes.FormattingEnabled = True
        resources.ApplyResources(Me.cbEnvelopes, "cbEnvelopes")
        Me.cbEnvelopes.Name = "cbEnvelopes"
        Me.ToolTip1.SetToolTip(Me.cbEnvelopes, resources.GetString("cbEnvelopes.ToolTip"))
        '
        'btnNewEnvelope
        '
        resources.ApplyResources(Me.btnNewEnvelope, "btnNewEnvelope")
        Me.btnNewEnvelope.Name = "btnNewEnvelope"
        Me.ToolTip1.SetToolTip(Me.btnNewEnvelope, resources.GetString("btnNewEnvelope.ToolTip"))
        Me.btnNewEnvelope.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TabPage2.Controls.Add(Me.PictureBox1)
        Me.TabPage2.Controls.Add(Me.gbImage)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'gbImage
        '
        Me.gbImage.Controls.Add(Me.ucLenghtWidthImage)
        Me.gbImage.Controls.Add(Me.ucLenghtHeightImage)
        Me.gbImage.Controls.Add(Me.ucLenghtLeftImage)
        Me.gbImage.Controls.Add(Me.ucLenghtTopImage)
        Me.gbImage.Controls.Add(Me.btnToScale)
        Me.gbImage.Controls.Add(Me.btnToSize)
        Me.gbImage.Controls.Add(Me.chkPrintLogo)
        Me.gbImage.Controls.Add(Me.txtImagePath)
        Me.gbImage.Controls.Add(Me.lblHeightImage)
        Me.gbImage.Controls.Add(Me.lblWidthImage)
        Me.gbImage.Controls.Add(Me.btnChooseFileImage)
        Me.gbImage.Controls.Add(Me.lblTopImage)
        Me.gbImage.Controls.Add(Me.lblLeftImage)
        resources.ApplyResources(Me.gbImage, "gbImage")
        Me.gbImage.Name = "gbImage"
        Me.gbImage.TabStop = False
        '
        'ucLenghtWidthImage
        '
        Me.ucLenghtWidthImage.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtWidthImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtWidthImage.DecimalPlaces = CType(2, Short)
        resources.ApplyResources(Me.ucLenghtWidthImage, "ucLenghtWidthImage")
        Me.ucLenghtWidthImage.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtWidthImage.Name = "ucLenghtWidthImage"
        Me.ucLenghtWidthImage.SelectedUnit = RKControls.ucLenght.UnitsLenght.Inch
        Me.ucLenghtWidthImage.Value_Inch_x_100 = 0.0R
        '
        'ucLenghtHeightImage
        '
        Me.ucLenghtHeightImage.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtHeightImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtHeightImage.DecimalPlaces = CType(2, Short)
        resources.ApplyResources(Me.ucLenghtHeightImage, "ucLenghtHeightImage")
        Me.ucLenghtHeightImage.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtHeightImage.Name = "ucLenghtHeightImage"
        Me.ucLenghtHeightImage.SelectedUnit = RKControls.ucLenght.UnitsLenght.Inch
        Me.ucLenghtHeightImage.Value_Inch_x_100 = 0.0R
        '
        'ucLenghtLeftImage
        '
        Me.ucLenghtLeftImage.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtLeftImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtLeftImage.DecimalPlaces = CType(2, Short)
        resources.ApplyResources(Me.ucLenghtLeftImage, "ucLenghtLeftImage")
        Me.ucLenghtLeftImage.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtLeftImage.Name = "ucLenghtLeftImage"
        Me.ucLenghtLeftImage.SelectedUnit = RKControls.ucLenght.UnitsLenght.Inch
        Me.ucLenghtLeftImage.Value_Inch_x_100 = 0.0R
        '
        'ucLenghtTopImage
        '
        Me.ucLenghtTopImage.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtTopImage.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtTopImage.DecimalPlaces = CType(2, Short)
        resources.ApplyResources(Me.ucLenghtTopImage, "ucLenghtTopImage")
        Me.ucLenghtTopImage.Maximum_Inch_x_100 = 1000000.0R
        Me.ucLenghtTopImage.Name = "ucLenghtTopImage"
        Me.ucLenghtTopImage.SelectedUnit = RKControls.ucLenght.UnitsLenght.Inch
        Me.ucLenghtTopImage.Value_Inch_x_100 = 0.0R
        '
        'btnToScale
        '
        resources.ApplyResources(Me.btnToScale, "btnToScale")
        Me.btnToScale.Name = "btnToScale"
        Me.btnToScale.UseVisualStyleBackColor = True
        '
        'btnToSize
        '
        resources.ApplyResources(Me.btnToSize, "btnToSize")
        Me.btnToSize.Name = "btnToSize"
        Me.btnToSize.UseVisualStyleBackColor = True
        '
        'chkPrintLogo
        '
        resources.ApplyResources(Me.chkPrintLogo, "chkPrintLogo")
        Me.chkPrintLogo.Name = "chkPrintLogo"
        Me.chkPrintLogo.UseVisualStyleBackColor = True
        '
        'txtImagePath
        '
        resources.ApplyResources(Me.txtImagePath, "txtImagePath")
        Me.txtImagePath.Name = "txtImagePath"
        Me.txtImagePath.ReadOnly = True
        '
        'lblHeightImage
        '
        resources.ApplyResources(Me.lblHeightImage, "lblHeightImage")
        Me.lblHeightImage.Name = "lblHeightImage"
        '
        'lblWidthImage
        '
        resources.ApplyResources(Me.lblWidthImage, "lblWidthImage")
        Me.lblWidthImage.Name = "lblWidthImage"
        '
        'btnChooseFileImage
        '
        resources.ApplyResources(Me.btnChooseFileImage, "btnChooseFileImage")
        Me.btnChooseFileImage.Name = "btnChooseFileImage"
        Me.btnChooseFileImage.UseVisualStyleBackColor = True
        '
        'lblTopImage
        '
        resources.ApplyResources(Me.lblTopImage, "lblTopImage")
        Me.lblTopImage.Name = "lblTopImage"
        '
        'lblLeftImage
        '
        resources.ApplyResources(Me.lblLeftImage, "lblLeftImage")
        Me.lblLeftImage.Name = "lblLeftImage"
        '
        'btnAbout
        '
        resources.ApplyResources(Me.btnAbout, "btnAbout")
        Me.btnAbout.Name = "btnAbout"
        Me.ToolTip1.SetToolTip(Me.btnAbout, resources.GetString("btnAbout.ToolTip"))
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.ShowNetwork = False
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmObalky
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Goldenrod
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.btnPrintReport)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.Name = "frmObalky"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.gbSenderText.ResumeLayout(False)
        Me.gbSenderText.PerformLayout()
        Me.gbRecipient.ResumeLayout(False)
        Me.gbRecipient.PerformLayout()
        Me.gbSenderSetting.ResumeLayout(False)
        Me.gbSenderSetting.PerformLayout()
        Me.gbEnvelopeSize.ResumeLayout(False)
        Me.gbEnvelopeSize.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbImage.ResumeLayout(False)
        Me.gbImage.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnPrintReport As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents gbImage As System.Windows.Forms.GroupBox
    Friend WithEvents lblTopImage As System.Windows.Forms.Label
    Friend WithEvents lblLeftImage As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnChooseFileImage As System.Windows.Forms.Button
    Friend WithEvents lblHeightImage As System.Windows.Forms.Label
    Friend WithEvents lblWidthImage As System.Windows.Forms.Label
    Friend WithEvents txtImagePath As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents chkPrintLogo As System.Windows.Forms.CheckBox
    Friend WithEvents btnToScale As System.Windows.Forms.Button
    Friend WithEvents btnToSize As System.Windows.Forms.Button
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents cbPrintSender As System.Windows.Forms.CheckBox
    Friend WithEvents gbRecipient As System.Windows.Forms.GroupBox
    Friend WithEvents btnSelectFontReceiver As System.Windows.Forms.Button
    Friend WithEvents tbFontReceiver As System.Windows.Forms.TextBox
    Friend WithEvents lblTopReceiver As System.Windows.Forms.Label
    Friend WithEvents lblLeftReceiver As System.Windows.Forms.Label
    Friend WithEvents gbSenderSetting As System.Windows.Forms.GroupBox
    Friend WithEvents tbFontSender As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectFontSender As System.Windows.Forms.Button
    Friend WithEvents lblTopSender As System.Windows.Forms.Label
    Friend WithEvents lblLeftSender As System.Windows.Forms.Label
    Friend WithEvents cbRotate90 As System.Windows.Forms.CheckBox
    Friend WithEvents gbEnvelopeSize As System.Windows.Forms.GroupBox
    Friend WithEvents lblLeftMarginPageDescription As System.Windows.Forms.Label
    Friend WithEvents lblPageHeight As System.Windows.Forms.Label
    Friend WithEvents lblPageWidth As System.Windows.Forms.Label
    Friend WithEvents lblComboEnvelopes As System.Windows.Forms.Label
    Friend WithEvents btnRemoveTemplate As System.Windows.Forms.Button
    Friend WithEvents cbEnvelopes As System.Windows.Forms.ComboBox
    Friend WithEvents btnNewEnvelope As System.Windows.Forms.Button
    Friend WithEvents gbSenderText As System.Windows.Forms.GroupBox
    Friend WithEvents txtSender As System.Windows.Forms.TextBox
    Friend WithEvents AddreesEdit1 As TiskObalek.addreesEdit
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ucLenghtLeftReceiver As RKControls.ucLenght
    Friend WithEvents ucLenghtTopReceiver As RKControls.ucLenght
    Friend WithEvents ucLenghtLeftSender As RKControls.ucLenght
    Friend WithEvents ucLenghtTopSender As RKControls.ucLenght
    Friend WithEvents ucLenghtPageWidth As RKControls.ucLenght
    Friend WithEvents ucLenghtPageHeight As RKControls.ucLenght
    Friend WithEvents ucLenghtWidthImage As RKControls.ucLenght
    Friend WithEvents ucLenghtHeightImage As RKControls.ucLenght
    Friend WithEvents ucLenghtLeftImage As RKControls.ucLenght
    Friend WithEvents ucLenghtTopImage As RKControls.ucLenght
    Friend WithEvents ucLenghtPageLeftMargin As RKControls.ucLenght

End Class
