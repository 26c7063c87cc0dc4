<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmSenders
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtSenders = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblRightsReserved = New System.Windows.Forms.Label()
        Me.txtSendersDomains = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtSenders
        '
        Me.txtSenders.Location = New System.Drawing.Point(12, 12)
        Me.txtSenders.Multiline = True
        Me.txtSenders.Name = "txtSenders"
        Me.txtSenders.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSenders.Size = New System.Drawing.Size(460, 500)
        Me.txtSenders.TabIndex = 0
        Me.txtSenders.WordWrap = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(756, 518)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(182, 13)
        Me.LinkLabel1.TabIndex = 13
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "100% Free - Freewares / Sharewares"
        '
        'lblRightsReserved
        '
        Me.lblRightsReserved.AutoSize = True
        Me.lblRightsReserved.Location = New System.Drawing.Point(351, 518)
        Me.lblRightsReserved.Name = "lblRightsReserved"
        Me.lblRightsReserved.Size = New System.Drawing.Size(252, 13)
        Me.lblRightsReserved.TabIndex = 12
        Me.lblRightsReserved.Text = "CyleVia - Tous droits réservés 2005 - 2019"
        '
        'txtSendersDomains
        '
        Me.txtSendersDomains.Location = New System.Drawing.Point(478, 12)
        Me.txtSendersDomains.Multiline = True
        Me.txtSendersDomains.Name = "txtSendersDomains"
        Me.txtSendersDomains.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtSendersDomains.Size = New System.Drawing.Size(460, 500)
        Me.txtSendersDomains.TabIndex = 14
        Me.txtSendersDomains.WordWrap = False
        '
        'frmSenders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(951, 540)
        Me.Controls.Add(Me.txtSendersDomains)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblRightsReserved)
        Me.Controls.Add(Me.txtSenders)
        Me.Name = "frmSenders"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "List of Senders"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtSenders As TextBox
    Friend WithEvents LinkLabel1 As LinkLabel
    Friend WithEvents lblRightsReserved As Label
    Friend WithEvents txtSendersDomains As TextBox
End Class
