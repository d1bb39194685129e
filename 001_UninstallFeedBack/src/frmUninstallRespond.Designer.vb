<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUninstallRespond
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUninstallRespond))
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.lblMoreInfo = New System.Windows.Forms.Label()
        Me.lblReasonInfo = New System.Windows.Forms.Label()
        Me.txtReasonInfo = New System.Windows.Forms.TextBox()
        Me.btnUninstallOnly = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Ignore
        resources.ApplyResources(Me.cmdCancel, "cmdCancel")
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        resources.ApplyResources(Me.cmdOK, "cmdOK")
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'lblMoreInfo
        '
        resources.ApplyResources(Me.lblMoreInfo, "lblMoreInfo")
        Me.lblMoreInfo.Name = "lblMoreInfo"
        '
        'lblReasonInfo
        '
        resources.ApplyResources(Me.lblReasonInfo, "lblReasonInfo")
        Me.lblReasonInfo.Name = "lblReasonInfo"
        '
        'txtReasonInfo
        '
        resources.ApplyResources(Me.txtReasonInfo, "txtReasonInfo")
        Me.txtReasonInfo.Name = "txtReasonInfo"
        '
        'btnUninstallOnly
        '
        resources.ApplyResources(Me.btnUninstallOnly, "btnUninstallOnly")
        Me.btnUninstallOnly.Name = "btnUninstallOnly"
        Me.btnUninstallOnly.UseVisualStyleBackColor = True
        '
        'frmUninstallRespond
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.ControlBox = False
        Me.Controls.Add(Me.btnUninstallOnly)
        Me.Controls.Add(Me.txtReasonInfo)
        Me.Controls.Add(Me.lblReasonInfo)
        Me.Controls.Add(Me.lblMoreInfo)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.cmdCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmUninstallRespond"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblMoreInfo As System.Windows.Forms.Label
    Friend WithEvents lblReasonInfo As System.Windows.Forms.Label
    Friend WithEvents txtReasonInfo As System.Windows.Forms.TextBox
    Friend WithEvents btnUninstallOnly As System.Windows.Forms.Button
End Class
