<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Serveur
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
        Me.components = New System.ComponentModel.Container()
        Me.HostBtn = New System.Windows.Forms.Button()
        Me.IPclient = New System.Windows.Forms.TextBox()
        Me.PortNb = New System.Windows.Forms.TextBox()
        Me.msgbox = New System.Windows.Forms.ListBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ReceptionBtn = New System.Windows.Forms.Button()
        Me.ArreterBtn = New System.Windows.Forms.Button()
        Me.CanalReceptionBtn = New System.Windows.Forms.Button()
        Me.EnvoiBtn = New System.Windows.Forms.Button()
        Me.cps_TexteServeur = New System.Windows.Forms.TextBox()
        Me.OuvrirClientBtn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'HostBtn
        '
        Me.HostBtn.Location = New System.Drawing.Point(44, 25)
        Me.HostBtn.Name = "HostBtn"
        Me.HostBtn.Size = New System.Drawing.Size(189, 39)
        Me.HostBtn.TabIndex = 0
        Me.HostBtn.Text = "demarrer serveur"
        Me.HostBtn.UseVisualStyleBackColor = True
        '
        'IPclient
        '
        Me.IPclient.Location = New System.Drawing.Point(44, 116)
        Me.IPclient.Name = "IPclient"
        Me.IPclient.Size = New System.Drawing.Size(89, 20)
        Me.IPclient.TabIndex = 1
        Me.IPclient.Text = "192.168.0.1"
        '
        'PortNb
        '
        Me.PortNb.Location = New System.Drawing.Point(139, 117)
        Me.PortNb.Name = "PortNb"
        Me.PortNb.Size = New System.Drawing.Size(94, 20)
        Me.PortNb.TabIndex = 2
        Me.PortNb.Text = "777"
        '
        'msgbox
        '
        Me.msgbox.FormattingEnabled = True
        Me.msgbox.Location = New System.Drawing.Point(239, 25)
        Me.msgbox.Name = "msgbox"
        Me.msgbox.Size = New System.Drawing.Size(370, 511)
        Me.msgbox.TabIndex = 4
        '
        'Timer1
        '
        '
        'ReceptionBtn
        '
        Me.ReceptionBtn.Location = New System.Drawing.Point(44, 164)
        Me.ReceptionBtn.Name = "ReceptionBtn"
        Me.ReceptionBtn.Size = New System.Drawing.Size(89, 39)
        Me.ReceptionBtn.TabIndex = 0
        Me.ReceptionBtn.Text = "reception"
        Me.ReceptionBtn.UseVisualStyleBackColor = True
        '
        'ArreterBtn
        '
        Me.ArreterBtn.Location = New System.Drawing.Point(44, 72)
        Me.ArreterBtn.Name = "ArreterBtn"
        Me.ArreterBtn.Size = New System.Drawing.Size(189, 39)
        Me.ArreterBtn.TabIndex = 5
        Me.ArreterBtn.Text = "arreter serveur"
        Me.ArreterBtn.UseVisualStyleBackColor = True
        '
        'CanalReceptionBtn
        '
        Me.CanalReceptionBtn.Location = New System.Drawing.Point(44, 209)
        Me.CanalReceptionBtn.Name = "CanalReceptionBtn"
        Me.CanalReceptionBtn.Size = New System.Drawing.Size(189, 39)
        Me.CanalReceptionBtn.TabIndex = 0
        Me.CanalReceptionBtn.Text = "ouvrir canal reception"
        Me.CanalReceptionBtn.UseVisualStyleBackColor = True
        '
        'EnvoiBtn
        '
        Me.EnvoiBtn.Location = New System.Drawing.Point(144, 164)
        Me.EnvoiBtn.Name = "EnvoiBtn"
        Me.EnvoiBtn.Size = New System.Drawing.Size(89, 39)
        Me.EnvoiBtn.TabIndex = 6
        Me.EnvoiBtn.Text = "envoi"
        Me.EnvoiBtn.UseVisualStyleBackColor = True
        '
        'cps_TexteServeur
        '
        Me.cps_TexteServeur.Location = New System.Drawing.Point(44, 254)
        Me.cps_TexteServeur.Name = "cps_TexteServeur"
        Me.cps_TexteServeur.Size = New System.Drawing.Size(189, 20)
        Me.cps_TexteServeur.TabIndex = 7
        Me.cps_TexteServeur.Text = "ServeurT"
        '
        'OuvrirClientBtn
        '
        Me.OuvrirClientBtn.Location = New System.Drawing.Point(44, 368)
        Me.OuvrirClientBtn.Name = "OuvrirClientBtn"
        Me.OuvrirClientBtn.Size = New System.Drawing.Size(189, 39)
        Me.OuvrirClientBtn.TabIndex = 0
        Me.OuvrirClientBtn.Text = "Ouvrir client"
        Me.OuvrirClientBtn.UseVisualStyleBackColor = True
        '
        'Form_Serveur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 555)
        Me.Controls.Add(Me.cps_TexteServeur)
        Me.Controls.Add(Me.EnvoiBtn)
        Me.Controls.Add(Me.ArreterBtn)
        Me.Controls.Add(Me.msgbox)
        Me.Controls.Add(Me.PortNb)
        Me.Controls.Add(Me.IPclient)
        Me.Controls.Add(Me.CanalReceptionBtn)
        Me.Controls.Add(Me.OuvrirClientBtn)
        Me.Controls.Add(Me.ReceptionBtn)
        Me.Controls.Add(Me.HostBtn)
        Me.Name = "Form_Serveur"
        Me.Text = "Serveur"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents HostBtn As System.Windows.Forms.Button
    Friend WithEvents IPclient As System.Windows.Forms.TextBox
    Friend WithEvents PortNb As System.Windows.Forms.TextBox
    Friend WithEvents msgbox As System.Windows.Forms.ListBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ReceptionBtn As System.Windows.Forms.Button
    Friend WithEvents ArreterBtn As System.Windows.Forms.Button
    Friend WithEvents CanalReceptionBtn As Button
    Friend WithEvents EnvoiBtn As Button
    Friend WithEvents cps_TexteServeur As TextBox
    Friend WithEvents OuvrirClientBtn As Button
End Class
