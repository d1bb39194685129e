<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabels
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLabels))
        Me.gbTemplates = New System.Windows.Forms.GroupBox()
        Me.ucLenghtPageWidth = New RKControls.ucLenght()
        Me.ucLenghtPageHeight = New RKControls.ucLenght()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.gbDistanc = New System.Windows.Forms.GroupBox()
        Me.UcLenghtVerticalDistanc = New RKControls.ucLenght()
        Me.UcLenghtHorizontDistanc = New RKControls.ucLenght()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.lblVertDistanc = New System.Windows.Forms.Label()
        Me.lblHorizontDistanc = New System.Windows.Forms.Label()
        Me.gbRouwsColumns = New System.Windows.Forms.GroupBox()
        Me.NudCountColumns = New System.Windows.Forms.NumericUpDown()
        Me.NudCountRows = New System.Windows.Forms.NumericUpDown()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.lblCountColumns = New System.Windows.Forms.Label()
        Me.lblCountRows = New System.Windows.Forms.Label()
        Me.gbCorner = New System.Windows.Forms.GroupBox()
        Me.UcLenghtLeftCorner = New RKControls.ucLenght()
        Me.UcLenghtTopCorner = New RKControls.ucLenght()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblCornerMarginTop = New System.Windows.Forms.Label()
        Me.lblCornerMarginLeft = New System.Windows.Forms.Label()
        Me.lblPageHeight = New System.Windows.Forms.Label()
        Me.lblPageWidth = New System.Windows.Forms.Label()
        Me.lblSelectTemp = New System.Windows.Forms.Label()
        Me.btnRemoveTemplate = New System.Windows.Forms.Button()
        Me.cbTemplates = New System.Windows.Forms.ComboBox()
        Me.CSeznamPagesLabelsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnNewUsersPage = New System.Windows.Forms.Button()
        Me.tbFontReceiver = New System.Windows.Forms.TextBox()
        Me.btnSelectFontReceiver = New System.Windows.Forms.Button()
        Me.gbFontSelector = New System.Windows.Forms.GroupBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSaveSettings = New System.Windows.Forms.Button()
        Me.btnPrintReport = New System.Windows.Forms.Button()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.gbLabels = New System.Windows.Forms.GroupBox()
        Me.UcNavigateCount1 = New RKControls.UCNavigateCount()
        Me.btnClearLabels = New System.Windows.Forms.Button()
        Me.btnGroupToLabels = New System.Windows.Forms.Button()
        Me.btnAddressToLabels = New System.Windows.Forms.Button()
        Me.btnTutorial = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.lblDescription1 = New System.Windows.Forms.Label()
        Me.AddreesEdit1 = New TiskObalek.addreesEdit()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.btnImageToLabels = New System.Windows.Forms.Button()
        Me.UcLenghtImageHeight = New RKControls.ucLenght()
        Me.txtImagePath = New System.Windows.Forms.TextBox()
        Me.PicBoxImage = New System.Windows.Forms.PictureBox()
        Me.lblImageHeight = New System.Windows.Forms.Label()
        Me.PictureBox4 = New System.Windows.Forms.PictureBox()
        Me.lblDescription2 = New System.Windows.Forms.Label()
        Me.btnChooseFileImage = New System.Windows.Forms.Button()
        Me.LabelsSelection1 = New TiskObalek.LabelsSelection()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.gbTemplates.SuspendLayout()
        Me.gbDistanc.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbRouwsColumns.SuspendLayout()
        CType(Me.NudCountColumns, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NudCountRows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbCorner.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CSeznamPagesLabelsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbFontSelector.SuspendLayout()
        Me.gbLabels.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PicBoxImage, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gbTemplates
        '
        Me.gbTemplates.BackColor = System.Drawing.Color.Transparent
        Me.gbTemplates.Controls.Add(Me.ucLenghtPageWidth)
        Me.gbTemplates.Controls.Add(Me.ucLenghtPageHeight)
        Me.gbTemplates.Controls.Add(Me.Panel1)
        Me.gbTemplates.Controls.Add(Me.gbDistanc)
        Me.gbTemplates.Controls.Add(Me.gbRouwsColumns)
        Me.gbTemplates.Controls.Add(Me.gbCorner)
        Me.gbTemplates.Controls.Add(Me.lblPageHeight)
        Me.gbTemplates.Controls.Add(Me.lblPageWidth)
        Me.gbTemplates.Controls.Add(Me.lblSelectTemp)
        Me.gbTemplates.Controls.Add(Me.btnRemoveTemplate)
        Me.gbTemplates.Controls.Add(Me.cbTemplates)
        Me.gbTemplates.Controls.Add(Me.btnNewUsersPage)
        resources.ApplyResources(Me.gbTemplates, "gbTemplates")
        Me.gbTemplates.Name = "gbTemplates"
        Me.gbTemplates.TabStop = false
        '
        'ucLenghtPageWidth
        '
        Me.ucLenghtPageWidth.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtPageWidth.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtPageWidth.DecimalPlaces = CType(2,Short)
        resources.ApplyResources(Me.ucLenghtPageWidth, "ucLenghtPageWidth")
        Me.ucLenghtPageWidth.Maximum_Inch_x_100 = 100000R
        Me.ucLenghtPageWidth.Name = "ucLenghtPageWidth"
        Me.ucLenghtPageWidth.SelectedUnit = RKControls.ucLenght.UnitsLenght.inch
        Me.ucLenghtPageWidth.Value_Inch_x_100 = 0R
        '
        'ucLenghtPageHeight
        '
        Me.ucLenghtPageHeight.BackColor = System.Drawing.SystemColors.Info
        Me.ucLenghtPageHeight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ucLenghtPageHeight.DecimalPlaces = CType(2,Short)
        resources.ApplyResources(Me.ucLenghtPageHeight, "ucLenghtPageHeight")
        Me.ucLenghtPageHeight.Maximum_Inch_x_100 = 100000R
        Me.ucLenghtPageHeight.Name = "ucLenghtPageHeight"
        Me.ucLenghtPageHeight.SelectedUnit = RKControls.ucLenght.UnitsLenght.inch
        Me.ucLenghtPageHeight.Value_Inch_x_100 = 0R
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'gbDistanc
        '
        Me.gbDistanc.BackColor = System.Drawing.Color.Transparent
        Me.gbDistanc.Controls.Add(Me.UcLenghtVerticalDistanc)
        Me.gbDistanc.Controls.Add(Me.UcLenghtHorizontDistanc)
        Me.gbDistanc.Controls.Add(Me.PictureBox2)
        Me.gbDistanc.Controls.Add(Me.lblVertDistanc)
        Me.gbDistanc.Controls.Add(Me.lblHorizontDistanc)
        resources.ApplyResources(Me.gbDistanc, "gbDistanc")
        Me.gbDistanc.Name = "gbDistanc"
        Me.gbDistanc.TabStop = false
        '
        'UcLenghtVerticalDistanc
        '
        Me.UcLenghtVerticalDistanc.BackColor = System.Drawing.SystemColors.Info
        Me.UcLenghtVerticalDistanc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UcLenghtVerticalDistanc.DecimalPlaces = CType(2,Short)
        resources.ApplyResources(Me.UcLenghtVerticalDistanc, "UcLenghtVerticalDistanc")
        Me.UcLenghtVerticalDistanc.Maximum_Inch_x_100 = 100000R
        Me.UcLenghtVerticalDistanc.Name = "UcLenghtVerticalDistanc"
        Me.UcLenghtVerticalDistanc.SelectedUnit = RKControls.ucLenght.UnitsLenght.inch
        Me.UcLenghtVerticalDistanc.Value_Inch_x_100 = 0R
        '
        'UcLenghtHorizontDistanc
        '
        Me.UcLenghtHorizontDistanc.BackColor = System.Drawing.SystemColors.Info
        Me.UcLenghtHorizontDistanc.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UcLenghtHorizontDistanc.DecimalPlaces = CType(2,Short)
        resources.ApplyResources(Me.UcLenghtHorizontDistanc, "UcLenghtHorizontDistanc")
        Me.UcLenghtHorizontDistanc.Maximum_Inch_x_100 = 100000R
        Me.UcLenghtHorizontDistanc.Name = "UcLenghtHorizontDistanc"
        Me.UcLenghtHorizontDistanc.SelectedUnit = RKControls.ucLenght.UnitsLenght.inch
        Me.UcLenghtHorizontDistanc.Value_Inch_x_100 = 0R
        '
        'PictureBox2
        '
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = false
        '
        'lblVertDistanc
        '
        resources.ApplyResources(Me.lblVertDistanc, "lblVertDistanc")
        Me.lblVertDistanc.Name = "lblVertDistanc"
        '
        'lblHorizontDistanc
        '
        resources.ApplyResources(Me.lblHorizontDistanc, "lblHorizontDistanc")
        Me.lblHorizontDistanc.Name = "lblHorizontDistanc"
        '
        'gbRouwsColumns
        '
        Me.gbRouwsColumns.BackColor = System.Drawing.Color.Transparent
        Me.gbRouwsColumns.Controls.Add(Me.NudCountColumns)
        Me.gbRouwsColumns.Controls.Add(Me.NudCountRows)
        Me.gbRouwsColumns.Controls.Add(Me.PictureBox3)
        Me.gbRouwsColumns.Controls.Add(Me.lblCountColumns)
        Me.gbRouwsColumns.Controls.Add(Me.lblCountRows)
        resources.ApplyResources(Me.gbRouwsColumns, "gbRouwsColumns")
        Me.gbRouwsColumns.Name = "gbRouwsColumns"
        Me.gbRouwsColumns.TabStop = false
        '
        'NudCountColumns
        '
        resources.ApplyResources(Me.NudCountColumns, "NudCountColumns")
        Me.NudCountColumns.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudCountColumns.Name = "NudCountColumns"
        Me.NudCountColumns.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'NudCountRows
        '
        resources.ApplyResources(Me.NudCountRows, "NudCountRows")
        Me.NudCountRows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NudCountRows.Name = "NudCountRows"
        Me.NudCountRows.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PictureBox3
        '
        resources.ApplyResources(Me.PictureBox3, "PictureBox3")
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.TabStop = false
        '
        'lblCountColumns
        '
        resources.ApplyResources(Me.lblCountColumns, "lblCountColumns")
        Me.lblCountColumns.Name = "lblCountColumns"
        '
        'lblCountRows
        '
        resources.ApplyResources(Me.lblCountRows, "lblCountRows")
        Me.lblCountRows.Name = "lblCountRows"
        '
        'gbCorner
        '
        Me.gbCorner.BackColor = System.Drawing.Color.Transparent
        Me.gbCorner.Controls.Add(Me.UcLenghtLeftCorner)
        Me.gbCorner.Controls.Add(Me.UcLenghtTopCorner)
        Me.gbCorner.Controls.Add(Me.PictureBox1)
        Me.gbCorner.Controls.Add(Me.lblCornerMarginTop)
        Me.gbCorner.Controls.Add(Me.lblCornerMarginLeft)
        resources.ApplyResources(Me.gbCorner, "gbCorner")
        Me.gbCorner.Name = "gbCorner"
        Me.gbCorner.TabStop = false
        '
        'UcLenghtLeftCorner
        '
        Me.UcLenghtLeftCorner.BackColor = System.Drawing.SystemColors.Info
        Me.UcLenghtLeftCorner.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UcLenghtLeftCorner.DecimalPlaces = CType(2,Short)
        resources.ApplyResources(Me.UcLenghtLeftCorner, "UcLenghtLeftCorner")
        Me.UcLenghtLeftCorner.Maximum_Inch_x_100 = 1000000R
        Me.UcLenghtLeftCorner.Name = "UcLenghtLeftCorner"
        Me.UcLenghtLeftCorner.SelectedUnit = RKControls.ucLenght.UnitsLenght.inch
        Me.UcLenghtLeftCorner.Value_Inch_x_100 = 0R
        '
        'UcLenghtTopCorner
        '
        Me.UcLenghtTopCorner.BackColor = System.Drawing.SystemColors.Info
        Me.UcLenghtTopCorner.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UcLenghtTopCorner.DecimalPlaces = CType(2,Short)
        resources.ApplyResources(Me.UcLenghtTopCorner, "UcLenghtTopCorner")
        Me.UcLenghtTopCorner.Maximum_Inch_x_100 = 1000000R
        Me.UcLenghtTopCorner.Name = "UcLenghtTopCorner"
        Me.UcLenghtTopCorner.SelectedUnit = RKControls.ucLenght.UnitsLenght.inch
        Me.UcLenghtTopCorner.Value_Inch_x_100 = 0R
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = false
        '
        'lblCornerMarginTop
        '
        resources.ApplyResources(Me.lblCornerMarginTop, "lblCornerMarginTop")
        Me.lblCornerMarginTop.Name = "lblCornerMarginTop"
        '
        'lblCornerMarginLeft
        '
        resources.ApplyResources(Me.lblCornerMarginLeft, "lblCornerMarginLeft")
        Me.lblCornerMarginLeft.Name = "lblCornerMarginLeft"
        '
        'lblPageHeight
        '
        resources.ApplyResources(Me.lblPageHeight, "lblPageHeight")
        Me.lblPageHeight.Name = "lblPageHeight"
        '
        'lblPageWidth
        '
        resources.ApplyResources(Me.lblPageWidth, "lblPageWidth")
        Me.lblPageWidth.Name = "lblPageWidth"
        '
        'lblSelectTemp
        '
        resources.ApplyResources(Me.lblSelectTemp, "lblSelectTemp")
        Me.lblSelectTemp.Name = "lblSelectTemp"
        '
        'btnRemoveTemplate
        '
        resources.ApplyResources(Me.btnRemoveTemplate, "btnRemoveTemplate")
        Me.btnRemoveTemplate.Name = "btnRemoveTemplate"
        Me.btnRemoveTemplate.UseVisualStyleBackColor = true
        '
        'cbTemplates
        '
        Me.cbTemplates.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.cbTemplates.DataSource = Me.CSeznamPagesLabelsBindingSource
        Me.cbTemplates.DisplayMember = "Page_ID"
        Me.cbTemplates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTemplates.FormattingEnabled = true
        resources.ApplyResources(Me.cbTemplates, "cbTemplates")
        Me.cbTemplates.Name = "cbTemplates"
        '
        'CSeznamPagesLabelsBindingSource
        '
        Me.CSeznamPagesLabelsBindingSource.DataSource = GetType(TiskObalek.C_SeznamPagesLabels)
        '
        'btnNewUsersPage
        '
        resources.ApplyResources(Me.btnNewUsersPage, "btnNewUsersPage")
        Me.btnNewUsersPage.Name = "btnNewUsersPage"
        Me.btnNewUsersPage.UseVisualStyleBackColor = true
        '
        'tbFontReceiver
        '
        resources.ApplyResources(Me.tbFontReceiver, "tbFontReceiver")
        Me.tbFontReceiver.Name = "tbFontReceiver"
        Me.tbFontReceiver.ReadOnly = true
        '
        'btnSelectFontReceiver
        '
        resources.ApplyResources(Me.btnSelectFontReceiver, "btnSelectFontReceiver")
        Me.btnSelectFontReceiver.Name = "btnSelectFontReceiver"
        Me.btnSelectFontReceiver.UseVisualStyleBackColor = true
        '
        'gbFontSelector
        '
        Me.gbFontSelector.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.gbFontSelector.Controls.Add(Me.tbFontReceiver)
        Me.gbFontSelector.Controls.Add(Me.btnSelectFontReceiver)
        resources.ApplyResources(Me.gbFontSelector, "gbFontSelector")
        Me.gbFontSelector.Name = "gbFontSelector"
        Me.gbFontSelector.TabStop = false
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = true
        '
        'btnSaveSettings
        '
        resources.ApplyResources(Me.btnSaveSettings, "btnSaveSettings")
        Me.btnSaveSettings.Name = "btnSaveSettings"
        Me.btnSaveSettings.UseVisualStyleBackColor = true
        '
        'btnPrintReport
        '
        resources.ApplyResources(Me.btnPrintReport, "btnPrintReport")
        Me.btnPrintReport.Name = "btnPrintReport"
        Me.btnPrintReport.UseVisualStyleBackColor = true
        '
        'btnAbout
        '
        resources.ApplyResources(Me.btnAbout, "btnAbout")
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.UseVisualStyleBackColor = true
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = true
        '
        'gbLabels
        '
        Me.gbLabels.BackColor = System.Drawing.Color.Transparent
        Me.gbLabels.Controls.Add(Me.UcNavigateCount1)
        Me.gbLabels.Controls.Add(Me.btnClearLabels)
        Me.gbLabels.Controls.Add(Me.btnGroupToLabels)
        Me.gbLabels.Controls.Add(Me.btnAddressToLabels)
        Me.gbLabels.Controls.Add(Me.btnTutorial)
        Me.gbLabels.Controls.Add(Me.TabControl1)
        Me.gbLabels.Controls.Add(Me.LabelsSelection1)
        resources.ApplyResources(Me.gbLabels, "gbLabels")
        Me.gbLabels.Name = "gbLabels"
        Me.gbLabels.TabStop = false
        '
        'UcNavigateCount1
        '
        Me.UcNavigateCount1.BackColor = System.Drawing.SystemColors.ActiveCaption
        resources.ApplyResources(Me.UcNavigateCount1, "UcNavigateCount1")
        Me.UcNavigateCount1.Name = "UcNavigateCount1"
        '
        'btnClearLabels
        '
        resources.ApplyResources(Me.btnClearLabels, "btnClearLabels")
        Me.btnClearLabels.Name = "btnClearLabels"
        Me.btnClearLabels.UseVisualStyleBackColor = true
        '
        'btnGroupToLabels
        '
        resources.ApplyResources(Me.btnGroupToLabels, "btnGroupToLabels")
        Me.btnGroupToLabels.Name = "btnGroupToLabels"
        Me.btnGroupToLabels.UseVisualStyleBackColor = true
        '
        'btnAddressToLabels
        '
        resources.ApplyResources(Me.btnAddressToLabels, "btnAddressToLabels")
        Me.btnAddressToLabels.Name = "btnAddressToLabels"
        Me.btnAddressToLabels.UseVisualStyleBackColor = true
        '
        'btnTutorial
        '
        Me.btnTutorial.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnTutorial, "btnTutorial")
        Me.btnTutorial.FlatAppearance.BorderSize = 0
        Me.btnTutorial.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Goldenrod
        Me.btnTutorial.Name = "btnTutorial"
        Me.btnTutorial.UseVisualStyleBackColor = false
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
        Me.TabPage1.Controls.Add(Me.gbFontSelector)
        Me.TabPage1.Controls.Add(Me.lblDescription1)
        Me.TabPage1.Controls.Add(Me.AddreesEdit1)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = true
        '
        'lblDescription1
        '
        resources.ApplyResources(Me.lblDescription1, "lblDescription1")
        Me.lblDescription1.Name = "lblDescription1"
        '
        'AddreesEdit1
        '
        Me.AddreesEdit1.AllowDrop = true
        Me.AddreesEdit1.BackColor = System.Drawing.SystemColors.Info
        Me.AddreesEdit1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.AddreesEdit1, "AddreesEdit1")
        Me.AddreesEdit1.Name = "AddreesEdit1"
        Me.AddreesEdit1.SelectionOnly = false
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.PaleGoldenrod
        Me.TabPage2.Controls.Add(Me.btnImageToLabels)
        Me.TabPage2.Controls.Add(Me.UcLenghtImageHeight)
        Me.TabPage2.Controls.Add(Me.txtImagePath)
        Me.TabPage2.Controls.Add(Me.PicBoxImage)
        Me.TabPage2.Controls.Add(Me.lblImageHeight)
        Me.TabPage2.Controls.Add(Me.PictureBox4)
        Me.TabPage2.Controls.Add(Me.lblDescription2)
        Me.TabPage2.Controls.Add(Me.btnChooseFileImage)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'btnImageToLabels
        '
        resources.ApplyResources(Me.btnImageToLabels, "btnImageToLabels")
        Me.btnImageToLabels.Name = "btnImageToLabels"
        Me.btnImageToLabels.UseVisualStyleBackColor = true
        '
        'UcLenghtImageHeight
        '
        Me.UcLenghtImageHeight.BackColor = System.Drawing.SystemColors.Info
        Me.UcLenghtImageHeight.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.UcLenghtImageHeight.DecimalPlaces = CType(2,Short)
        resources.ApplyResources(Me.UcLenghtImageHeight, "UcLenghtImageHeight")
        Me.UcLenghtImageHeight.Maximum_Inch_x_100 = 100000R
        Me.UcLenghtImageHeight.Name = "UcLenghtImageHeight"
        Me.UcLenghtImageHeight.SelectedUnit = RKControls.ucLenght.UnitsLenght.inch
        Me.UcLenghtImageHeight.Value_Inch_x_100 = 0R
        '
        'txtImagePath
        '
        Me.txtImagePath.BackColor = System.Drawing.Color.Khaki
        resources.ApplyResources(Me.txtImagePath, "txtImagePath")
        Me.txtImagePath.Name = "txtImagePath"
        Me.txtImagePath.ReadOnly = true
        '
        'PicBoxImage
        '
        Me.PicBoxImage.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.PicBoxImage, "PicBoxImage")
        Me.PicBoxImage.Name = "PicBoxImage"
        Me.PicBoxImage.TabStop = false
        '
        'lblImageHeight
        '
        resources.ApplyResources(Me.lblImageHeight, "lblImageHeight")
        Me.lblImageHeight.Name = "lblImageHeight"
        '
        'PictureBox4
        '
        resources.ApplyResources(Me.PictureBox4, "PictureBox4")
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.TabStop = false
        '
        'lblDescription2
        '
        resources.ApplyResources(Me.lblDescription2, "lblDescription2")
        Me.lblDescription2.Name = "lblDescription2"
        '
        'btnChooseFileImage
        '
        Me.btnChooseFileImage.BackgroundImage = My.Resources.Resources.button_pastelova_modra2
        resources.ApplyResources(Me.btnChooseFileImage, "btnChooseFileImage")
        Me.btnChooseFileImage.Name = "btnChooseFileImage"
        Me.btnChooseFileImage.UseVisualStyleBackColor = true
        '
        'LabelsSelection1
        '
        Me.LabelsSelection1.AllowDrop = true
        resources.ApplyResources(Me.LabelsSelection1, "LabelsSelection1")
        Me.LabelsSelection1.Name = "LabelsSelection1"
        Me.LabelsSelection1.PocetStranek = 1
        Me.LabelsSelection1.StrankaEtiket = Nothing
        Me.LabelsSelection1.ZvolenaStranka = 1
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmLabels
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.BackgroundImage = My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.Controls.Add(Me.gbLabels)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSaveSettings)
        Me.Controls.Add(Me.btnPrintReport)
        Me.Controls.Add(Me.gbTemplates)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = false
        Me.Name = "frmLabels"
        Me.gbTemplates.ResumeLayout(false)
        Me.gbTemplates.PerformLayout
        Me.gbDistanc.ResumeLayout(false)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit
        Me.gbRouwsColumns.ResumeLayout(false)
        Me.gbRouwsColumns.PerformLayout
        CType(Me.NudCountColumns, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.NudCountRows, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit
        Me.gbCorner.ResumeLayout(false)
        Me.gbCorner.PerformLayout
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.CSeznamPagesLabelsBindingSource, System.ComponentModel.ISupportInitialize).EndInit
        Me.gbFontSelector.ResumeLayout(false)
        Me.gbFontSelector.PerformLayout
        Me.gbLabels.ResumeLayout(false)
        Me.TabControl1.ResumeLayout(false)
        Me.TabPage1.ResumeLayout(false)
        Me.TabPage1.PerformLayout
        Me.TabPage2.ResumeLayout(false)
        Me.TabPage2.PerformLayout
        CType(Me.PicBoxImage, System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub

    Friend WithEvents gbTemplates As System.Windows.Forms.GroupBox
    Friend WithEvents tbFontReceiver As System.Windows.Forms.TextBox
    Friend WithEvents btnSelectFontReceiver As System.Windows.Forms.Button
    Friend WithEvents btnNewUsersPage As System.Windows.Forms.Button
    Friend WithEvents cbTemplates As System.Windows.Forms.ComboBox
    Friend WithEvents gbFontSelector As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSaveSettings As System.Windows.Forms.Button
    Friend WithEvents btnPrintReport As System.Windows.Forms.Button
    Friend WithEvents btnRemoveTemplate As System.Windows.Forms.Button
    Friend WithEvents lblSelectTemp As System.Windows.Forms.Label
    Friend WithEvents lblPageHeight As System.Windows.Forms.Label
    Friend WithEvents lblPageWidth As System.Windows.Forms.Label
    Friend WithEvents gbRouwsColumns As System.Windows.Forms.GroupBox
    Friend WithEvents lblCountColumns As System.Windows.Forms.Label
    Friend WithEvents lblCountRows As System.Windows.Forms.Label
    Friend WithEvents gbCorner As System.Windows.Forms.GroupBox
    Friend WithEvents lblCornerMarginTop As System.Windows.Forms.Label
    Friend WithEvents lblCornerMarginLeft As System.Windows.Forms.Label
    Friend WithEvents gbDistanc As System.Windows.Forms.GroupBox
    Friend WithEvents lblVertDistanc As System.Windows.Forms.Label
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents CSeznamPagesLabelsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents gbLabels As System.Windows.Forms.GroupBox
    Friend WithEvents AddreesEdit1 As TiskObalek.addreesEdit
    Friend WithEvents LabelsSelection1 As TiskObalek.LabelsSelection
    Friend WithEvents txtImagePath As System.Windows.Forms.TextBox
    Friend WithEvents btnChooseFileImage As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PicBoxImage As System.Windows.Forms.PictureBox
    Friend WithEvents lblDescription1 As System.Windows.Forms.Label
    Friend WithEvents lblDescription2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblImageHeight As System.Windows.Forms.Label
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ucLenghtPageWidth As RKControls.ucLenght
    Friend WithEvents ucLenghtPageHeight As RKControls.ucLenght
    Friend WithEvents lblHorizontDistanc As System.Windows.Forms.Label
    Friend WithEvents UcLenghtHorizontDistanc As RKControls.ucLenght
    Friend WithEvents UcLenghtTopCorner As RKControls.ucLenght
    Friend WithEvents UcLenghtVerticalDistanc As RKControls.ucLenght
    Friend WithEvents UcLenghtImageHeight As RKControls.ucLenght
    Friend WithEvents UcLenghtLeftCorner As RKControls.ucLenght
    Friend WithEvents NudCountRows As System.Windows.Forms.NumericUpDown
    Friend WithEvents NudCountColumns As System.Windows.Forms.NumericUpDown
    Private WithEvents btnTutorial As System.Windows.Forms.Button
    Friend WithEvents btnClearLabels As System.Windows.Forms.Button
    Friend WithEvents btnGroupToLabels As System.Windows.Forms.Button
    Friend WithEvents btnAddressToLabels As System.Windows.Forms.Button
    Friend WithEvents UcNavigateCount1 As RKControls.UCNavigateCount
    Friend WithEvents btnImageToLabels As System.Windows.Forms.Button
End Class
