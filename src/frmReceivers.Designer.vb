<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceivers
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
        Me.txtReceivers = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblRightsReserved = New System.Windows.Forms.Label()
        Me.txtReceiversDomains = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtReceivers
        '
        Me.txtReceivers.Location = New System.Drawing.Point(12, 12)
        Me.txtReceivers.Multiline = True
        Me.txtReceivers.Name = "txtReceivers"
        Me.txtReceivers.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtReceivers.Size = New System.Drawing.Size(460, 500)
        Me.txtReceivers.TabIndex = 0
        Me.txtReceivers.WordWrap = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(756, 515)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(182, 13)
        Me.LinkLabel1.TabIndex = 15
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "100% Free - Freewares / Sharewares"
        '
        'lblRightsReserved
        '
        Me.lblRightsReserved.AutoSize = True
        Me.lblRightsReserved.Location = New System.Drawing.Point(342, 515)
        Me.lblRightsReserved.Name = "lblRightsReserved"
        Me.lblRightsReserved.Size = New System.Drawing.Size(252, 13)
        Me.lblRightsReserved.TabIndex = 14
        Me.lblRightsReserved.Text = "CyleVia - Tous droits réservés 2005 - 2019"
        '
        'txtReceiversDomains
        '
        Me.txtReceiversDomains.Location = New System.Drawing.Point(478, 12)
        Me.txtReceiversDomains.Multiline = True
        Me.txtReceiversDomains.Name = "txtReceiversDomains"
        Me.txtReceiversDomains.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtReceiversDomains.Size = New System.Drawing.Size(460, 500)
        Me.txtReceiversDomains.TabIndex = 16
        Me.txtReceiversDomains.WordWrap = False
        '
        'frmReceivers
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(949, 534)
        Me.Controls.Add(Me.txtReceiversDomains)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblRightsReserved)
        Me.Controls.Add(Me.txtReceivers)
        Me.Name = "frmReceivers"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "List of Receivers"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtReceivers As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRightsReserved As System.Windows.Forms.Label
    Friend WithEvents txtReceiversDomains As System.Windows.Forms.TextBox
End Class
