<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TXT_NomUser = New System.Windows.Forms.TextBox()
        Me.TXT_Mdp = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LBL_TpsSession = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LBL_Username = New System.Windows.Forms.Label()
        Me.DATA1 = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.BT_Termine = New System.Windows.Forms.Button()
        Me.LBL_Time2 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BT_Masque = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.BT_Fermturepaslicence = New System.Windows.Forms.Button()
        Me.LBL_Conexxions = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LBL_Nbconnexion = New System.Windows.Forms.Label()
        Me.LBL_Moyenne = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.LoginTableAdapter1 = New AppliGARTEFEN.DataSet1TableAdapters.LoginTableAdapter()
        Me.ConnexionsTableAdapter1 = New AppliGARTEFEN.DataSet1TableAdapters.ConnexionsTableAdapter()
        Me.SessionsTableAdapter1 = New AppliGARTEFEN.DataSet1TableAdapters.SessionsTableAdapter()
        Me.UserTableAdapter1 = New AppliGARTEFEN.DataSet1TableAdapters.UserTableAdapter()
        CType(Me.DATA1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(60, 20)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(174, 24)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Connexion GARTEFEN"
        '
        'TXT_NomUser
        '
        Me.TXT_NomUser.AcceptsTab = True
        Me.TXT_NomUser.Location = New System.Drawing.Point(100, 142)
        Me.TXT_NomUser.Name = "TXT_NomUser"
        Me.TXT_NomUser.ReadOnly = True
        Me.TXT_NomUser.Size = New System.Drawing.Size(167, 20)
        Me.TXT_NomUser.TabIndex = 1
        Me.TXT_NomUser.Text = "Nom Utilisateur "
        '
        'TXT_Mdp
        '
        Me.TXT_Mdp.Location = New System.Drawing.Point(100, 168)
        Me.TXT_Mdp.Name = "TXT_Mdp"
        Me.TXT_Mdp.ReadOnly = True
        Me.TXT_Mdp.Size = New System.Drawing.Size(167, 20)
        Me.TXT_Mdp.TabIndex = 2
        Me.TXT_Mdp.Text = "Mdp"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(561, 309)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(39, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Label2"
        '
        'LBL_TpsSession
        '
        Me.LBL_TpsSession.AutoSize = True
        Me.LBL_TpsSession.Location = New System.Drawing.Point(135, 95)
        Me.LBL_TpsSession.Name = "LBL_TpsSession"
        Me.LBL_TpsSession.Size = New System.Drawing.Size(95, 13)
        Me.LBL_TpsSession.TabIndex = 4
        Me.LBL_TpsSession.Text = "Temps de session "
        Me.LBL_TpsSession.Visible = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 171)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Mot de passe : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(9, 145)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 13)
        Me.Label5.TabIndex = 6
        Me.Label5.Text = "Nom utilisateur : "
        '
        'LBL_Username
        '
        Me.LBL_Username.AutoEllipsis = True
        Me.LBL_Username.AutoSize = True
        Me.LBL_Username.Location = New System.Drawing.Point(106, 44)
        Me.LBL_Username.Name = "LBL_Username"
        Me.LBL_Username.Size = New System.Drawing.Size(55, 13)
        Me.LBL_Username.TabIndex = 7
        Me.LBL_Username.Text = "Username"
        Me.LBL_Username.Visible = False
        '
        'DATA1
        '
        Me.DATA1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DATA1.Location = New System.Drawing.Point(156, 370)
        Me.DATA1.Name = "DATA1"
        Me.DATA1.Size = New System.Drawing.Size(78, 150)
        Me.DATA1.TabIndex = 8
        '
        'Timer1
        '
        '
        'BT_Termine
        '
        Me.BT_Termine.Location = New System.Drawing.Point(32, 206)
        Me.BT_Termine.Name = "BT_Termine"
        Me.BT_Termine.Size = New System.Drawing.Size(235, 55)
        Me.BT_Termine.TabIndex = 9
        Me.BT_Termine.Text = "FIN"
        Me.BT_Termine.UseVisualStyleBackColor = True
        Me.BT_Termine.Visible = False
        '
        'LBL_Time2
        '
        Me.LBL_Time2.AutoSize = True
        Me.LBL_Time2.Location = New System.Drawing.Point(45, 71)
        Me.LBL_Time2.Name = "LBL_Time2"
        Me.LBL_Time2.Size = New System.Drawing.Size(32, 13)
        Me.LBL_Time2.TabIndex = 10
        Me.LBL_Time2.Text = "time2"
        Me.LBL_Time2.Visible = False
        '
        'Timer2
        '
        '
        'BT_Masque
        '
        Me.BT_Masque.Location = New System.Drawing.Point(192, 61)
        Me.BT_Masque.Name = "BT_Masque"
        Me.BT_Masque.Size = New System.Drawing.Size(75, 23)
        Me.BT_Masque.TabIndex = 11
        Me.BT_Masque.Text = "Masquer"
        Me.BT_Masque.UseVisualStyleBackColor = True
        Me.BT_Masque.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.BT_Fermturepaslicence)
        Me.Panel1.Controls.Add(Me.LBL_Conexxions)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(284, 265)
        Me.Panel1.TabIndex = 13
        Me.Panel1.Visible = False
        '
        'BT_Fermturepaslicence
        '
        Me.BT_Fermturepaslicence.Location = New System.Drawing.Point(100, 194)
        Me.BT_Fermturepaslicence.Name = "BT_Fermturepaslicence"
        Me.BT_Fermturepaslicence.Size = New System.Drawing.Size(75, 23)
        Me.BT_Fermturepaslicence.TabIndex = 2
        Me.BT_Fermturepaslicence.Text = "Fermer"
        Me.BT_Fermturepaslicence.UseVisualStyleBackColor = True
        '
        'LBL_Conexxions
        '
        Me.LBL_Conexxions.AutoSize = True
        Me.LBL_Conexxions.Location = New System.Drawing.Point(110, 114)
        Me.LBL_Conexxions.Name = "LBL_Conexxions"
        Me.LBL_Conexxions.Size = New System.Drawing.Size(39, 13)
        Me.LBL_Conexxions.TabIndex = 1
        Me.LBL_Conexxions.Text = "Label7"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(12, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(266, 24)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Tous les accès sont utilisés"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(14, 95)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(115, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Temps de connexion : "
        Me.Label3.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 117)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(126, 13)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Connexions simultanées :"
        '
        'LBL_Nbconnexion
        '
        Me.LBL_Nbconnexion.AutoSize = True
        Me.LBL_Nbconnexion.Location = New System.Drawing.Point(147, 117)
        Me.LBL_Nbconnexion.Name = "LBL_Nbconnexion"
        Me.LBL_Nbconnexion.Size = New System.Drawing.Size(39, 13)
        Me.LBL_Nbconnexion.TabIndex = 16
        Me.LBL_Nbconnexion.Text = "Label8"
        '
        'LBL_Moyenne
        '
        Me.LBL_Moyenne.AutoSize = True
        Me.LBL_Moyenne.Location = New System.Drawing.Point(209, 4)
        Me.LBL_Moyenne.Name = "LBL_Moyenne"
        Me.LBL_Moyenne.Size = New System.Drawing.Size(39, 13)
        Me.LBL_Moyenne.TabIndex = 17
        Me.LBL_Moyenne.Text = "Label8"
        Me.LBL_Moyenne.Visible = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(61, 4)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(142, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Utilisation moyenne du jour : "
        Me.Label8.Visible = False
        '
        'LoginTableAdapter1
        '
        Me.LoginTableAdapter1.ClearBeforeFill = True
        '
        'ConnexionsTableAdapter1
        '
        Me.ConnexionsTableAdapter1.ClearBeforeFill = True
        '
        'SessionsTableAdapter1
        '
        Me.SessionsTableAdapter1.ClearBeforeFill = True
        '
        'UserTableAdapter1
        '
        Me.UserTableAdapter1.ClearBeforeFill = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 265)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LBL_Moyenne)
        Me.Controls.Add(Me.LBL_Nbconnexion)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LBL_Username)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.BT_Masque)
        Me.Controls.Add(Me.LBL_Time2)
        Me.Controls.Add(Me.BT_Termine)
        Me.Controls.Add(Me.DATA1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.LBL_TpsSession)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TXT_Mdp)
        Me.Controls.Add(Me.TXT_NomUser)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Connexion GARTEFEN"
        CType(Me.DATA1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents TXT_NomUser As TextBox
    Friend WithEvents TXT_Mdp As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents LBL_TpsSession As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents LBL_Username As Label
    Friend WithEvents DATA1 As DataGridView
    Friend WithEvents LoginTableAdapter1 As DataSet1TableAdapters.LoginTableAdapter
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ConnexionsTableAdapter1 As DataSet1TableAdapters.ConnexionsTableAdapter
    Friend WithEvents BT_Termine As Button
    Friend WithEvents BindingSource1 As BindingSource
    Friend WithEvents SessionsTableAdapter1 As DataSet1TableAdapters.SessionsTableAdapter
    Friend WithEvents LBL_Time2 As Label
    Friend WithEvents Timer2 As Timer
    Friend WithEvents BT_Masque As Button
    Friend WithEvents Panel1 As Panel
    Friend WithEvents LBL_Conexxions As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents BT_Fermturepaslicence As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents LBL_Nbconnexion As Label
    Friend WithEvents LBL_Moyenne As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents UserTableAdapter1 As DataSet1TableAdapters.UserTableAdapter
End Class
