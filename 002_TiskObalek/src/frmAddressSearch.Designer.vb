<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddressSearch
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddressSearch))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.clmCompany = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmSurname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmStreet = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.clmLocality = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.gbAddressList = New System.Windows.Forms.GroupBox()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.gbFilter = New System.Windows.Forms.GroupBox()
        Me.txtSearchField = New System.Windows.Forms.TextBox()
        Me.lblSearchString = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbAddressList.SuspendLayout()
        Me.gbFilter.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.clmCompany, Me.clmSurname, Me.clmName, Me.clmStreet, Me.clmLocality})
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 19
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'clmCompany
        '
        Me.clmCompany.DataPropertyName = "COMPANY"
        Me.clmCompany.Frozen = True
        resources.ApplyResources(Me.clmCompany, "clmCompany")
        Me.clmCompany.Name = "clmCompany"
        Me.clmCompany.ReadOnly = True
        '
        'clmSurname
        '
        Me.clmSurname.DataPropertyName = "SURNAME"
        Me.clmSurname.Frozen = True
        resources.ApplyResources(Me.clmSurname, "clmSurname")
        Me.clmSurname.Name = "clmSurname"
        Me.clmSurname.ReadOnly = True
        '
        'clmName
        '
        Me.clmName.DataPropertyName = "NAME"
        Me.clmName.Frozen = True
        resources.ApplyResources(Me.clmName, "clmName")
        Me.clmName.Name = "clmName"
        Me.clmName.ReadOnly = True
        '
        'clmStreet
        '
        Me.clmStreet.DataPropertyName = "STREET_NAME"
        Me.clmStreet.Frozen = True
        resources.ApplyResources(Me.clmStreet, "clmStreet")
        Me.clmStreet.Name = "clmStreet"
        Me.clmStreet.ReadOnly = True
        '
        'clmLocality
        '
        Me.clmLocality.DataPropertyName = "LOCALITY"
        Me.clmLocality.Frozen = True
        resources.ApplyResources(Me.clmLocality, "clmLocality")
        Me.clmLocality.Name = "clmLocality"
        Me.clmLocality.ReadOnly = True
        '
        'gbAddressList
        '
        resources.ApplyResources(Me.gbAddressList, "gbAddressList")
        Me.gbAddressList.Controls.Add(Me.DataGridView1)
        Me.gbAddressList.Name = "gbAddressList"
        Me.gbAddressList.TabStop = False
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnSelect
        '
        resources.ApplyResources(Me.btnSelect, "btnSelect")
        Me.btnSelect.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'gbFilter
        '
        resources.ApplyResources(Me.gbFilter, "gbFilter")
        Me.gbFilter.BackColor = System.Drawing.Color.Transparent
        Me.gbFilter.Controls.Add(Me.txtSearchField)
        Me.gbFilter.Controls.Add(Me.lblSearchString)
        Me.gbFilter.Name = "gbFilter"
        Me.gbFilter.TabStop = False
        '
        'txtSearchField
        '
        resources.ApplyResources(Me.txtSearchField, "txtSearchField")
        Me.txtSearchField.Name = "txtSearchField"
        '
        'lblSearchString
        '
        resources.ApplyResources(Me.lblSearchString, "lblSearchString")
        Me.lblSearchString.Name = "lblSearchString"
        '
        'frmAddressSearch
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.BackgroundImage = My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.Controls.Add(Me.gbFilter)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSelect)
        Me.Controls.Add(Me.gbAddressList)
        Me.Name = "frmAddressSearch"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbAddressList.ResumeLayout(False)
        Me.gbFilter.ResumeLayout(False)
        Me.gbFilter.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents gbAddressList As System.Windows.Forms.GroupBox
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnSelect As System.Windows.Forms.Button
    Friend WithEvents gbFilter As System.Windows.Forms.GroupBox
    Friend WithEvents txtSearchField As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchString As System.Windows.Forms.Label
    Friend WithEvents clmCompany As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmSurname As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmStreet As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents clmLocality As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
