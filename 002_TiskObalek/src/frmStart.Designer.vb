<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStart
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStart))
        Me.btnLabels = New System.Windows.Forms.Button()
        Me.btnEnvelopes = New System.Windows.Forms.Button()
        Me.btnMessage = New System.Windows.Forms.Button()
        Me.pbButonTutorial = New System.Windows.Forms.PictureBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.btnSetting = New System.Windows.Forms.Button()
        CType(Me.pbButonTutorial, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnLabels
        '
        Me.btnLabels.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnLabels, "btnLabels")
        Me.btnLabels.FlatAppearance.BorderSize = 0
        Me.btnLabels.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Goldenrod
        Me.btnLabels.Name = "btnLabels"
        Me.btnLabels.UseVisualStyleBackColor = False
        '
        'btnEnvelopes
        '
        Me.btnEnvelopes.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.btnEnvelopes, "btnEnvelopes")
        Me.btnEnvelopes.FlatAppearance.BorderSize = 0
        Me.btnEnvelopes.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Goldenrod
        Me.btnEnvelopes.Name = "btnEnvelopes"
        Me.btnEnvelopes.UseVisualStyleBackColor = False
        '
        'btnMessage
        '
        Me.btnMessage.BackColor = System.Drawing.Color.Black
        resources.ApplyResources(Me.btnMessage, "btnMessage")
        Me.btnMessage.ForeColor = System.Drawing.Color.LawnGreen
        Me.btnMessage.Name = "btnMessage"
        Me.btnMessage.UseVisualStyleBackColor = False
        '
        'pbButonTutorial
        '
        Me.pbButonTutorial.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.pbButonTutorial, "pbButonTutorial")
        Me.pbButonTutorial.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pbButonTutorial.Name = "pbButonTutorial"
        Me.pbButonTutorial.TabStop = False
        '
        'LinkLabel1
        '
        resources.ApplyResources(Me.LinkLabel1, "LinkLabel1")
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.TabStop = True
        '
        'LinkLabel2
        '
        resources.ApplyResources(Me.LinkLabel2, "LinkLabel2")
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.TabStop = True
        '
        'LinkLabel3
        '
        resources.ApplyResources(Me.LinkLabel3, "LinkLabel3")
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.TabStop = True
        '
        'LinkLabel4
        '
        resources.ApplyResources(Me.LinkLabel4, "LinkLabel4")
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.TabStop = True
        '
        'LinkLabel5
        '
        resources.ApplyResources(Me.LinkLabel5, "LinkLabel5")
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.TabStop = True
        '
        'LinkLabel6
        '
        resources.ApplyResources(Me.LinkLabel6, "LinkLabel6")
        Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.TabStop = True
        '
        'btnSetting
        '
        Me.btnSetting.BackgroundImage = My.Resources.Resources.button_pastelova_modra2
        resources.ApplyResources(Me.btnSetting, "btnSetting")
        Me.btnSetting.Name = "btnSetting"
        Me.btnSetting.UseVisualStyleBackColor = True
        '
        'frmStart
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.BackgroundImage = My.Resources.Resources.BG_GOLDENROD_GRADIENT
        Me.Controls.Add(Me.btnLabels)
        Me.Controls.Add(Me.btnSetting)
        Me.Controls.Add(Me.btnEnvelopes)
        Me.Controls.Add(Me.LinkLabel6)
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.pbButonTutorial)
        Me.Controls.Add(Me.btnMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmStart"
        CType(Me.pbButonTutorial, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents btnLabels As Button
    Private WithEvents btnEnvelopes As Button
    Friend WithEvents btnMessage As Button
    Friend WithEvents pbButonTutorial As PictureBox
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents LinkLabel2 As LinkLabel
    Friend WithEvents LinkLabel3 As LinkLabel
    Friend WithEvents LinkLabel4 As LinkLabel
    Friend WithEvents LinkLabel5 As LinkLabel
    Friend WithEvents LinkLabel6 As LinkLabel
    Private WithEvents btnSetting As Button
End Class
