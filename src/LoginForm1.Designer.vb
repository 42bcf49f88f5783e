<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LoginForm1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.EMailLabel = New System.Windows.Forms.Label()
        Me.EMailTextBox = New System.Windows.Forms.TextBox()
        Me.SerieLabel = New System.Windows.Forms.Label()
        Me.SerieNumericUpDown = New System.Windows.Forms.NumericUpDown()
        Me.PasswordLabel = New System.Windows.Forms.Label()
        Me.PasswordTextBox = New System.Windows.Forms.TextBox()
        Me.OK = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        CType(Me.SerieNumericUpDown, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(336, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Bitte registrieren Sie ZeitGeld."
        '
        'EMailLabel
        '
        Me.EMailLabel.Location = New System.Drawing.Point(12, 38)
        Me.EMailLabel.Name = "EMailLabel"
        Me.EMailLabel.Size = New System.Drawing.Size(90, 17)
        Me.EMailLabel.TabIndex = 1
        Me.EMailLabel.Text = "&E-Mail:"
        '
        'EMailTextBox
        '
        Me.EMailTextBox.Location = New System.Drawing.Point(108, 35)
        Me.EMailTextBox.Name = "EMailTextBox"
        Me.EMailTextBox.Size = New System.Drawing.Size(240, 20)
        Me.EMailTextBox.TabIndex = 2
        '
        'SerieLabel
        '
        Me.SerieLabel.Location = New System.Drawing.Point(12, 68)
        Me.SerieLabel.Name = "SerieLabel"
        Me.SerieLabel.Size = New System.Drawing.Size(90, 17)
        Me.SerieLabel.TabIndex = 3
        Me.SerieLabel.Text = "&Serie:"
        '
        'SerieNumericUpDown
        '
        Me.SerieNumericUpDown.Location = New System.Drawing.Point(108, 65)
        Me.SerieNumericUpDown.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.SerieNumericUpDown.Name = "SerieNumericUpDown"
        Me.SerieNumericUpDown.Size = New System.Drawing.Size(240, 20)
        Me.SerieNumericUpDown.TabIndex = 4
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Location = New System.Drawing.Point(12, 98)
        Me.PasswordLabel.Name = "PasswordLabel"
        Me.PasswordLabel.Size = New System.Drawing.Size(90, 17)
        Me.PasswordLabel.TabIndex = 5
        Me.PasswordLabel.Text = "&Passwort:"
        '
        'PasswordTextBox
        '
        Me.PasswordTextBox.Location = New System.Drawing.Point(108, 95)
        Me.PasswordTextBox.Name = "PasswordTextBox"
        Me.PasswordTextBox.Size = New System.Drawing.Size(240, 20)
        Me.PasswordTextBox.TabIndex = 6
        '
        'OK
        '
        Me.OK.Location = New System.Drawing.Point(162, 160)
        Me.OK.Name = "OK"
        Me.OK.Size = New System.Drawing.Size(90, 26)
        Me.OK.TabIndex = 7
        Me.OK.Text = "&OK"
        Me.OK.UseVisualStyleBackColor = True
        '
        'Cancel
        '
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.Location = New System.Drawing.Point(258, 160)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(90, 26)
        Me.Cancel.TabIndex = 8
        Me.Cancel.Text = "&Abbrechen"
        Me.Cancel.UseVisualStyleBackColor = True
        '
        'LoginForm1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.AcceptButton = Me.OK
        Me.CancelButton = Me.Cancel
        Me.ClientSize = New System.Drawing.Size(360, 200)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.OK)
        Me.Controls.Add(Me.PasswordTextBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.SerieNumericUpDown)
        Me.Controls.Add(Me.SerieLabel)
        Me.Controls.Add(Me.EMailTextBox)
        Me.Controls.Add(Me.EMailLabel)
        Me.Controls.Add(Me.Label1)
        Me.Name = "LoginForm1"
        Me.Text = "Registrierung"
        CType(Me.SerieNumericUpDown, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents EMailLabel As System.Windows.Forms.Label
    Friend WithEvents EMailTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SerieLabel As System.Windows.Forms.Label
    Friend WithEvents SerieNumericUpDown As System.Windows.Forms.NumericUpDown
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents PasswordTextBox As System.Windows.Forms.TextBox
    Friend WithEvents OK As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
End Class
