<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class user_form
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(user_form))
        Me.ButtonTrackPlayerScores = New System.Windows.Forms.Button()
        Me.CheckBoxRememberMe = New System.Windows.Forms.CheckBox()
        Me.TextBoxPlayerName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TextBoxPassword = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ButtonTrackPlayerScores
        '
        Me.ButtonTrackPlayerScores.Location = New System.Drawing.Point(45, 111)
        Me.ButtonTrackPlayerScores.Name = "ButtonTrackPlayerScores"
        Me.ButtonTrackPlayerScores.Size = New System.Drawing.Size(265, 49)
        Me.ButtonTrackPlayerScores.TabIndex = 4
        Me.ButtonTrackPlayerScores.Text = "Track this player's scores"
        Me.ButtonTrackPlayerScores.UseVisualStyleBackColor = True
        '
        'CheckBoxRememberMe
        '
        Me.CheckBoxRememberMe.AutoSize = True
        Me.CheckBoxRememberMe.Location = New System.Drawing.Point(45, 75)
        Me.CheckBoxRememberMe.Name = "CheckBoxRememberMe"
        Me.CheckBoxRememberMe.Size = New System.Drawing.Size(122, 21)
        Me.CheckBoxRememberMe.TabIndex = 3
        Me.CheckBoxRememberMe.Text = "Remember me"
        Me.CheckBoxRememberMe.UseVisualStyleBackColor = True
        '
        'TextBoxPlayerName
        '
        Me.TextBoxPlayerName.Location = New System.Drawing.Point(155, 11)
        Me.TextBoxPlayerName.Name = "TextBoxPlayerName"
        Me.TextBoxPlayerName.Size = New System.Drawing.Size(155, 22)
        Me.TextBoxPlayerName.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(42, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "PlayerName:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(115, 179)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(104, 17)
        Me.LinkLabel1.TabIndex = 5
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Create account"
        '
        'TextBoxPassword
        '
        Me.TextBoxPassword.Location = New System.Drawing.Point(155, 42)
        Me.TextBoxPassword.Name = "TextBoxPassword"
        Me.TextBoxPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPassword.Size = New System.Drawing.Size(155, 22)
        Me.TextBoxPassword.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(42, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Password:"
        '
        'user_form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(351, 212)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxPassword)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBoxPlayerName)
        Me.Controls.Add(Me.CheckBoxRememberMe)
        Me.Controls.Add(Me.ButtonTrackPlayerScores)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "user_form"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonTrackPlayerScores As System.Windows.Forms.Button
    Friend WithEvents CheckBoxRememberMe As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxPlayerName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents TextBoxPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
