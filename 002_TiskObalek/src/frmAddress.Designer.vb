<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddress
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddress))
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.gbFields = New System.Windows.Forms.GroupBox()
        Me.aiUNIT_NUMBER = New TiskObalek.AddressItem()
        Me.aiCIVIC_NUMBER = New TiskObalek.AddressItem()
        Me.aiSTREET_DIRECTION = New TiskObalek.AddressItem()
        Me.aiSTREET_NUMBER = New TiskObalek.AddressItem()
        Me.aiURBANISATION = New TiskObalek.AddressItem()
        Me.aiSUB_BUILDING = New TiskObalek.AddressItem()
        Me.aiPROVINCE = New TiskObalek.AddressItem()
        Me.aiPROVINCE_ABBREVIATION = New TiskObalek.AddressItem()
        Me.aiLOCALITY = New TiskObalek.AddressItem()
        Me.aiDOUBLE_DEPENDENT_LOCALITY = New TiskObalek.AddressItem()
        Me.aiDEPENDENT_LOCALITY = New TiskObalek.AddressItem()
        Me.aiPOSTAL_CODE = New TiskObalek.AddressItem()
        Me.aiBUILDING_NUMBER = New TiskObalek.AddressItem()
        Me.aiSTREET_TYPE = New TiskObalek.AddressItem()
        Me.aiSTREET_NAME = New TiskObalek.AddressItem()
        Me.aiFLOOR = New TiskObalek.AddressItem()
        Me.aiAPARTMENT = New TiskObalek.AddressItem()
        Me.aiBUILDING = New TiskObalek.AddressItem()
        Me.aiOFFICE_BOX_NUMBER = New TiskObalek.AddressItem()
        Me.aiHOUSE_NUMBER = New TiskObalek.AddressItem()
        Me.aiSURNAME = New TiskObalek.AddressItem()
        Me.aiNAME = New TiskObalek.AddressItem()
        Me.aiSALUTATION = New TiskObalek.AddressItem()
        Me.aiCOMPANY = New TiskObalek.AddressItem()
        Me.gbNahledAdresy = New System.Windows.Forms.GroupBox()
        Me.btnRefreshShow = New System.Windows.Forms.Button()
        Me.txtShowAddress = New System.Windows.Forms.TextBox()
        Me.txtSender = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.chkPrintCountry = New System.Windows.Forms.CheckBox()
        Me.StateSelection1 = New TiskObalek.StateSelection()
        Me.gbFields.SuspendLayout()
        Me.gbNahledAdresy.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'gbFields
        '
        Me.gbFields.BackColor = System.Drawing.Color.Transparent
        Me.gbFields.Controls.Add(Me.aiUNIT_NUMBER)
        Me.gbFields.Controls.Add(Me.aiCIVIC_NUMBER)
        Me.gbFields.Controls.Add(Me.aiSTREET_DIRECTION)
        Me.gbFields.Controls.Add(Me.aiSTREET_NUMBER)
        Me.gbFields.Controls.Add(Me.aiURBANISATION)
        Me.gbFields.Controls.Add(Me.aiSUB_BUILDING)
        Me.gbFields.Controls.Add(Me.aiPROVINCE)
        Me.gbFields.Controls.Add(Me.aiPROVINCE_ABBREVIATION)
        Me.gbFields.Controls.Add(Me.aiLOCALITY)
        Me.gbFields.Controls.Add(Me.aiDOUBLE_DEPENDENT_LOCALITY)
        Me.gbFields.Controls.Add(Me.aiDEPENDENT_LOCALITY)
        Me.gbFields.Controls.Add(Me.aiPOSTAL_CODE)
        Me.gbFields.Controls.Add(Me.aiBUILDING_NUMBER)
        Me.gbFields.Controls.Add(Me.aiSTREET_TYPE)
        Me.gbFields.Controls.Add(Me.aiSTREET_NAME)
        Me.gbFields.Controls.Add(Me.aiFLOOR)
        Me.gbFields.Controls.Add(Me.aiAPARTMENT)
        Me.gbFields.Controls.Add(Me.aiBUILDING)
        Me.gbFields.Controls.Add(Me.aiOFFICE_BOX_NUMBER)
        Me.gbFields.Controls.Add(Me.aiHOUSE_NUMBER)
        Me.gbFields.Controls.Add(Me.aiSURNAME)
        Me.gbFields.Controls.Add(Me.aiNAME)
        Me.gbFields.Controls.Add(Me.aiSALUTATION)
        Me.gbFields.Controls.Add(Me.aiCOMPANY)
        resources.ApplyResources(Me.gbFields, "gbFields")
        Me.gbFields.Name = "gbFields"
        Me.gbFields.TabStop = False
        '
        'aiUNIT_NUMBER
        '
        Me.aiUNIT_NUMBER.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiUNIT_NUMBER, "aiUNIT_NUMBER")
        Me.aiUNIT_NUMBER.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiUNIT_NUMBER.MaxLenght = 30
        Me.aiUNIT_NUMBER.Name = "aiUNIT_NUMBER"
        Me.aiUNIT_NUMBER.Required = True
        Me.aiUNIT_NUMBER.TextField = ""
        '
        'aiCIVIC_NUMBER
        '
        Me.aiCIVIC_NUMBER.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiCIVIC_NUMBER, "aiCIVIC_NUMBER")
        Me.aiCIVIC_NUMBER.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiCIVIC_NUMBER.MaxLenght = 30
        Me.aiCIVIC_NUMBER.Name = "aiCIVIC_NUMBER"
        Me.aiCIVIC_NUMBER.Required = True
        Me.aiCIVIC_NUMBER.TextField = ""
        '
        'aiSTREET_DIRECTION
        '
        Me.aiSTREET_DIRECTION.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiSTREET_DIRECTION, "aiSTREET_DIRECTION")
        Me.aiSTREET_DIRECTION.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiSTREET_DIRECTION.MaxLenght = 30
        Me.aiSTREET_DIRECTION.Name = "aiSTREET_DIRECTION"
        Me.aiSTREET_DIRECTION.Required = True
        Me.aiSTREET_DIRECTION.TextField = ""
        '
        'aiSTREET_NUMBER
        '
        Me.aiSTREET_NUMBER.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiSTREET_NUMBER, "aiSTREET_NUMBER")
        Me.aiSTREET_NUMBER.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiSTREET_NUMBER.MaxLenght = 30
        Me.aiSTREET_NUMBER.Name = "aiSTREET_NUMBER"
        Me.aiSTREET_NUMBER.Required = True
        Me.aiSTREET_NUMBER.TextField = ""
        '
        'aiURBANISATION
        '
        Me.aiURBANISATION.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiURBANISATION, "aiURBANISATION")
        Me.aiURBANISATION.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiURBANISATION.MaxLenght = 30
        Me.aiURBANISATION.Name = "aiURBANISATION"
        Me.aiURBANISATION.Required = True
        Me.aiURBANISATION.TextField = ""
        '
        'aiSUB_BUILDING
        '
        Me.aiSUB_BUILDING.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiSUB_BUILDING, "aiSUB_BUILDING")
        Me.aiSUB_BUILDING.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiSUB_BUILDING.MaxLenght = 30
        Me.aiSUB_BUILDING.Name = "aiSUB_BUILDING"
        Me.aiSUB_BUILDING.Required = True
        Me.aiSUB_BUILDING.TextField = ""
        '
        'aiPROVINCE
        '
        Me.aiPROVINCE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiPROVINCE, "aiPROVINCE")
        Me.aiPROVINCE.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiPROVINCE.MaxLenght = 30
        Me.aiPROVINCE.Name = "aiPROVINCE"
        Me.aiPROVINCE.Required = True
        Me.aiPROVINCE.TextField = ""
        '
        'aiPROVINCE_ABBREVIATION
        '
        Me.aiPROVINCE_ABBREVIATION.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiPROVINCE_ABBREVIATION, "aiPROVINCE_ABBREVIATION")
        Me.aiPROVINCE_ABBREVIATION.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiPROVINCE_ABBREVIATION.MaxLenght = 10
        Me.aiPROVINCE_ABBREVIATION.Name = "aiPROVINCE_ABBREVIATION"
        Me.aiPROVINCE_ABBREVIATION.Required = True
        Me.aiPROVINCE_ABBREVIATION.TextField = ""
        '
        'aiLOCALITY
        '
        Me.aiLOCALITY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiLOCALITY, "aiLOCALITY")
        Me.aiLOCALITY.Formatovani = TiskObalek.AddressItem.Formaty.PrvniZnakVelky
        Me.aiLOCALITY.MaxLenght = 50
        Me.aiLOCALITY.Name = "aiLOCALITY"
        Me.aiLOCALITY.Required = True
        Me.aiLOCALITY.TextField = ""
        '
        'aiDOUBLE_DEPENDENT_LOCALITY
        '
        Me.aiDOUBLE_DEPENDENT_LOCALITY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiDOUBLE_DEPENDENT_LOCALITY, "aiDOUBLE_DEPENDENT_LOCALITY")
        Me.aiDOUBLE_DEPENDENT_LOCALITY.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiDOUBLE_DEPENDENT_LOCALITY.MaxLenght = 30
        Me.aiDOUBLE_DEPENDENT_LOCALITY.Name = "aiDOUBLE_DEPENDENT_LOCALITY"
        Me.aiDOUBLE_DEPENDENT_LOCALITY.Required = True
        Me.aiDOUBLE_DEPENDENT_LOCALITY.TextField = ""
        '
        'aiDEPENDENT_LOCALITY
        '
        Me.aiDEPENDENT_LOCALITY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiDEPENDENT_LOCALITY, "aiDEPENDENT_LOCALITY")
        Me.aiDEPENDENT_LOCALITY.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiDEPENDENT_LOCALITY.MaxLenght = 30
        Me.aiDEPENDENT_LOCALITY.Name = "aiDEPENDENT_LOCALITY"
        Me.aiDEPENDENT_LOCALITY.Required = True
        Me.aiDEPENDENT_LOCALITY.TextField = ""
        '
        'aiPOSTAL_CODE
        '
        Me.aiPOSTAL_CODE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiPOSTAL_CODE, "aiPOSTAL_CODE")
        Me.aiPOSTAL_CODE.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiPOSTAL_CODE.MaxLenght = 10
        Me.aiPOSTAL_CODE.Name = "aiPOSTAL_CODE"
        Me.aiPOSTAL_CODE.Required = True
        Me.aiPOSTAL_CODE.TextField = ""
        '
        'aiBUILDING_NUMBER
        '
        Me.aiBUILDING_NUMBER.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiBUILDING_NUMBER, "aiBUILDING_NUMBER")
        Me.aiBUILDING_NUMBER.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiBUILDING_NUMBER.MaxLenght = 15
        Me.aiBUILDING_NUMBER.Name = "aiBUILDING_NUMBER"
        Me.aiBUILDING_NUMBER.Required = True
        Me.aiBUILDING_NUMBER.TextField = ""
        '
        'aiSTREET_TYPE
        '
        Me.aiSTREET_TYPE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiSTREET_TYPE, "aiSTREET_TYPE")
        Me.aiSTREET_TYPE.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiSTREET_TYPE.MaxLenght = 30
        Me.aiSTREET_TYPE.Name = "aiSTREET_TYPE"
        Me.aiSTREET_TYPE.Required = True
        Me.aiSTREET_TYPE.TextField = ""
        '
        'aiSTREET_NAME
        '
        Me.aiSTREET_NAME.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiSTREET_NAME, "aiSTREET_NAME")
        Me.aiSTREET_NAME.Formatovani = TiskObalek.AddressItem.Formaty.PrvniZnakVelky
        Me.aiSTREET_NAME.MaxLenght = 50
        Me.aiSTREET_NAME.Name = "aiSTREET_NAME"
        Me.aiSTREET_NAME.Required = True
        Me.aiSTREET_NAME.TextField = ""
        '
        'aiFLOOR
        '
        Me.aiFLOOR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiFLOOR, "aiFLOOR")
        Me.aiFLOOR.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiFLOOR.MaxLenght = 15
        Me.aiFLOOR.Name = "aiFLOOR"
        Me.aiFLOOR.Required = True
        Me.aiFLOOR.TextField = ""
        '
        'aiAPARTMENT
        '
        Me.aiAPARTMENT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiAPARTMENT, "aiAPARTMENT")
        Me.aiAPARTMENT.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiAPARTMENT.MaxLenght = 15
        Me.aiAPARTMENT.Name = "aiAPARTMENT"
        Me.aiAPARTMENT.Required = True
        Me.aiAPARTMENT.TextField = ""
        '
        'aiBUILDING
        '
        Me.aiBUILDING.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiBUILDING, "aiBUILDING")
        Me.aiBUILDING.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiBUILDING.MaxLenght = 15
        Me.aiBUILDING.Name = "aiBUILDING"
        Me.aiBUILDING.Required = True
        Me.aiBUILDING.TextField = ""
        '
        'aiOFFICE_BOX_NUMBER
        '
        Me.aiOFFICE_BOX_NUMBER.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiOFFICE_BOX_NUMBER, "aiOFFICE_BOX_NUMBER")
        Me.aiOFFICE_BOX_NUMBER.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiOFFICE_BOX_NUMBER.MaxLenght = 15
        Me.aiOFFICE_BOX_NUMBER.Name = "aiOFFICE_BOX_NUMBER"
        Me.aiOFFICE_BOX_NUMBER.Required = True
        Me.aiOFFICE_BOX_NUMBER.TextField = ""
        '
        'aiHOUSE_NUMBER
        '
        Me.aiHOUSE_NUMBER.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiHOUSE_NUMBER, "aiHOUSE_NUMBER")
        Me.aiHOUSE_NUMBER.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiHOUSE_NUMBER.MaxLenght = 15
        Me.aiHOUSE_NUMBER.Name = "aiHOUSE_NUMBER"
        Me.aiHOUSE_NUMBER.Required = True
        Me.aiHOUSE_NUMBER.TextField = ""
        '
        'aiSURNAME
        '
        Me.aiSURNAME.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiSURNAME, "aiSURNAME")
        Me.aiSURNAME.Formatovani = TiskObalek.AddressItem.Formaty.PrvniZnakVelky
        Me.aiSURNAME.MaxLenght = 20
        Me.aiSURNAME.Name = "aiSURNAME"
        Me.aiSURNAME.Required = True
        Me.aiSURNAME.TextField = ""
        '
        'aiNAME
        '
        Me.aiNAME.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiNAME, "aiNAME")
        Me.aiNAME.Formatovani = TiskObalek.AddressItem.Formaty.PrvniZnakVelky
        Me.aiNAME.MaxLenght = 20
        Me.aiNAME.Name = "aiNAME"
        Me.aiNAME.Required = True
        Me.aiNAME.TextField = ""
        '
        'aiSALUTATION
        '
        Me.aiSALUTATION.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiSALUTATION, "aiSALUTATION")
        Me.aiSALUTATION.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiSALUTATION.MaxLenght = 20
        Me.aiSALUTATION.Name = "aiSALUTATION"
        Me.aiSALUTATION.Required = True
        Me.aiSALUTATION.TextField = ""
        '
        'aiCOMPANY
        '
        Me.aiCOMPANY.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.aiCOMPANY, "aiCOMPANY")
        Me.aiCOMPANY.Formatovani = TiskObalek.AddressItem.Formaty.nic
        Me.aiCOMPANY.MaxLenght = 40
        Me.aiCOMPANY.Name = "aiCOMPANY"
        Me.aiCOMPANY.Required = True
        Me.aiCOMPANY.TextField = ""
        '
        'gbNahledAdresy
        '
        Me.gbNahledAdresy.BackColor = System.Drawing.Color.White
        Me.gbNahledAdresy.Controls.Add(Me.btnRefreshShow)
        Me.gbNahledAdresy.Controls.Add(Me.txtShowAddress)
        Me.gbNahledAdresy.Controls.Add(Me.txtSender)
        Me.gbNahledAdresy.Controls.Add(Me.PictureBox1)
        resources.ApplyResources(Me.gbNahledAdresy, "gbNahledAdresy")
        Me.gbNahledAdresy.Name = "gbNahledAdresy"
        Me.gbNahledAdresy.TabStop = False
        '
        'btnRefreshShow
        '
        resources.ApplyResources(Me.btnRefreshShow, "btnRefreshShow")
        Me.btnRefreshShow.Name = "btnRefreshShow"
        Me.btnRefreshShow.UseVisualStyleBackColor = True
        '
        'txtShowAddress
        '
        Me.txtShowAddress.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtShowAddress, "txtShowAddress")
        Me.txtShowAddress.Name = "txtShowAddress"
        Me.txtShowAddress.ReadOnly = True
        '
        'txtSender
        '
        Me.txtSender.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.txtSender, "txtSender")
        Me.txtSender.Name = "txtSender"
        Me.txtSender.ReadOnly = True
        '
        'PictureBox1
        '
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'chkPrintCountry
        '
        resources.ApplyResources(Me.chkPrintCountry, "chkPrintCountry")
        Me.chkPrintCountry.BackColor = System.Drawing.Color.Transparent
        Me.chkPrintCountry.Name = "chkPrintCountry"
        Me.chkPrintCountry.UseVisualStyleBackColor = False
        '
        'StateSelection1
        '
        Me.StateSelection1.AdminMode = False
        Me.StateSelection1.BackColor = System.Drawing.SystemColors.Info
        Me.StateSelection1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.StateSelection1, "StateSelection1")
        Me.StateSelection1.Name = "StateSelection1"
        Me.StateSelection1.SelectState = Nothing
        '
        'frmAddress
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.BackgroundImage = My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.chkPrintCountry)
        Me.Controls.Add(Me.gbNahledAdresy)
        Me.Controls.Add(Me.StateSelection1)
        Me.Controls.Add(Me.gbFields)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.MaximizeBox = False
        Me.Name = "frmAddress"
        Me.gbFields.ResumeLayout(False)
        Me.gbNahledAdresy.ResumeLayout(False)
        Me.gbNahledAdresy.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents gbFields As System.Windows.Forms.GroupBox
    Friend WithEvents StateSelection1 As TiskObalek.StateSelection
    Friend WithEvents aiPROVINCE As TiskObalek.AddressItem
    Friend WithEvents aiPROVINCE_ABBREVIATION As TiskObalek.AddressItem
    Friend WithEvents aiLOCALITY As TiskObalek.AddressItem
    Friend WithEvents aiDOUBLE_DEPENDENT_LOCALITY As TiskObalek.AddressItem
    Friend WithEvents aiDEPENDENT_LOCALITY As TiskObalek.AddressItem
    Friend WithEvents aiPOSTAL_CODE As TiskObalek.AddressItem
    Friend WithEvents aiBUILDING_NUMBER As TiskObalek.AddressItem
    Friend WithEvents aiSTREET_TYPE As TiskObalek.AddressItem
    Friend WithEvents aiSTREET_NAME As TiskObalek.AddressItem
    Friend WithEvents aiFLOOR As TiskObalek.AddressItem
    Friend WithEvents aiAPARTMENT As TiskObalek.AddressItem
    Friend WithEvents aiBUILDING As TiskObalek.AddressItem
    Friend WithEvents aiOFFICE_BOX_NUMBER As TiskObalek.AddressItem
    Friend WithEvents aiHOUSE_NUMBER As TiskObalek.AddressItem
    Friend WithEvents aiSURNAME As TiskObalek.AddressItem
    Friend WithEvents aiNAME As TiskObalek.AddressItem
    Friend WithEvents aiSALUTATION As TiskObalek.AddressItem
    Friend WithEvents aiCOMPANY As TiskObalek.AddressItem
    Friend WithEvents aiSUB_BUILDING As TiskObalek.AddressItem
    Friend WithEvents gbNahledAdresy As System.Windows.Forms.GroupBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtSender As System.Windows.Forms.TextBox
    Friend WithEvents btnRefreshShow As System.Windows.Forms.Button
    Friend WithEvents txtShowAddress As System.Windows.Forms.TextBox
    Friend WithEvents aiURBANISATION As TiskObalek.AddressItem
    Friend WithEvents aiUNIT_NUMBER As TiskObalek.AddressItem
    Friend WithEvents aiCIVIC_NUMBER As TiskObalek.AddressItem
    Friend WithEvents aiSTREET_DIRECTION As TiskObalek.AddressItem
    Friend WithEvents aiSTREET_NUMBER As TiskObalek.AddressItem
    Friend WithEvents chkPrintCountry As System.Windows.Forms.CheckBox
End Class
