<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Client
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.msgbox = New System.Windows.Forms.ListBox()
        Me.cps_TexteClient = New System.Windows.Forms.TextBox()
        Me.IPserveur = New System.Windows.Forms.TextBox()
        Me.PortNb = New System.Windows.Forms.TextBox()
        Me.ArreterBtn = New System.Windows.Forms.Button()
        Me.ReceptionBtn = New System.Windows.Forms.Button()
        Me.EnvoiBtn = New System.Windows.Forms.Button()
        Me.JoinBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'msgbox
        '
        Me.msgbox.FormattingEnabled = True
        Me.msgbox.Location = New System.Drawing.Point(32, 150)
        Me.msgbox.Name = "msgbox"
        Me.msgbox.Size = New System.Drawing.Size(318, 537)
        Me.msgbox.TabIndex = 19
        '
        'cps_TexteClient
        '
        Me.cps_TexteClient.Location = New System.Drawing.Point(356, 210)
        Me.cps_TexteClient.Name = "cps_TexteClient"
        Me.cps_TexteClient.Size = New System.Drawing.Size(161, 20)
        Me.cps_TexteClient.TabIndex = 17
        Me.cps_TexteClient.Text = "ClientT"
        '
        'IPserveur
        '
        Me.IPserveur.Location = New System.Drawing.Point(356, 117)
        Me.IPserveur.Name = "IPserveur"
        Me.IPserveur.Size = New System.Drawing.Size(142, 20)
        Me.IPserveur.TabIndex = 18
        Me.IPserveur.Text = "192.168.0.1"
        '
        'PortNb
        '
        Me.PortNb.Location = New System.Drawing.Point(245, 73)
        Me.PortNb.Name = "PortNb"
        Me.PortNb.Size = New System.Drawing.Size(74, 20)
        Me.PortNb.TabIndex = 16
        Me.PortNb.Text = "777"
        '
        'ArreterBtn
        '
        Me.ArreterBtn.Location = New System.Drawing.Point(356, 71)
        Me.ArreterBtn.Name = "ArreterBtn"
        Me.ArreterBtn.Size = New System.Drawing.Size(161, 39)
        Me.ArreterBtn.TabIndex = 10
        Me.ArreterBtn.Text = "arreter client"
        Me.ArreterBtn.UseVisualStyleBackColor = True
        '
        'ReceptionBtn
        '
        Me.ReceptionBtn.Location = New System.Drawing.Point(433, 165)
        Me.ReceptionBtn.Name = "ReceptionBtn"
        Me.ReceptionBtn.Size = New System.Drawing.Size(71, 39)
        Me.ReceptionBtn.TabIndex = 9
        Me.ReceptionBtn.Text = "reception"
        Me.ReceptionBtn.UseVisualStyleBackColor = True
        '
        'EnvoiBtn
        '
        Me.EnvoiBtn.Location = New System.Drawing.Point(356, 165)
        Me.EnvoiBtn.Name = "EnvoiBtn"
        Me.EnvoiBtn.Size = New System.Drawing.Size(71, 39)
        Me.EnvoiBtn.TabIndex = 8
        Me.EnvoiBtn.Text = "envoi"
        Me.EnvoiBtn.UseVisualStyleBackColor = True
        '
        'JoinBtn
        '
        Me.JoinBtn.Location = New System.Drawing.Point(356, 26)
        Me.JoinBtn.Name = "JoinBtn"
        Me.JoinBtn.Size = New System.Drawing.Size(161, 39)
        Me.JoinBtn.TabIndex = 11
        Me.JoinBtn.Text = "demarrer client"
        Me.JoinBtn.UseVisualStyleBackColor = True
        '
        'Form_Client
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(550, 706)
        Me.Controls.Add(Me.msgbox)
        Me.Controls.Add(Me.cps_TexteClient)
        Me.Controls.Add(Me.IPserveur)
        Me.Controls.Add(Me.PortNb)
        Me.Controls.Add(Me.ArreterBtn)
        Me.Controls.Add(Me.ReceptionBtn)
        Me.Controls.Add(Me.EnvoiBtn)
        Me.Controls.Add(Me.JoinBtn)
        Me.Name = "Form_Client"
        Me.Text = "Client"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents msgbox As System.Windows.Forms.ListBox
    Friend WithEvents cps_TexteClient As System.Windows.Forms.TextBox
    Friend WithEvents IPserveur As System.Windows.Forms.TextBox
    Friend WithEvents PortNb As System.Windows.Forms.TextBox

    Friend WithEvents ArreterBtn As Button
    Friend WithEvents ReceptionBtn As Button
    Friend WithEvents EnvoiBtn As Button
    Friend WithEvents JoinBtn As Button
End Class
