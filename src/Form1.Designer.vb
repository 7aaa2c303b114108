<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.LOTWButton = New System.Windows.Forms.Button()
        Me.LoTWadifFile = New System.Windows.Forms.OpenFileDialog()
        Me.LoTWfilenameTextBox = New System.Windows.Forms.TextBox()
        Me.DXQfilenameTextBox = New System.Windows.Forms.TextBox()
        Me.DXQButton = New System.Windows.Forms.Button()
        Me.DXQexportFile = New System.Windows.Forms.OpenFileDialog()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.UpdateDXQButton = New System.Windows.Forms.Button()
        Me.AwardLabel = New System.Windows.Forms.Label()
        Me.AwardBox = New System.Windows.Forms.GroupBox()
        Me.VUCCawardRButton = New System.Windows.Forms.RadioButton()
        Me.WPXawardRButton = New System.Windows.Forms.RadioButton()
        Me.WASawardRButton = New System.Windows.Forms.RadioButton()
        Me.WAZawardRButton = New System.Windows.Forms.RadioButton()
        Me.DXCCawardRButton = New System.Windows.Forms.RadioButton()
        Me.CancelButton1 = New System.Windows.Forms.Button()
        Me.ProgressBox = New System.Windows.Forms.GroupBox()
        Me.NILErrorsLabel = New System.Windows.Forms.Label()
        Me.CardcreditsLabel = New System.Windows.Forms.Label()
        Me.LoTWcreditsLabel = New System.Windows.Forms.Label()
        Me.NILerrorTextBox = New System.Windows.Forms.TextBox()
        Me.CardcreditTextBox = New System.Windows.Forms.TextBox()
        Me.LoTWcreditTextBox = New System.Windows.Forms.TextBox()
        Me.DoneButton = New System.Windows.Forms.Button()
        Me.ProgressBarTextBox = New System.Windows.Forms.TextBox()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.SearchBackgroundWorker = New System.ComponentModel.BackgroundWorker()
        Me.WebHelpButton = New System.Windows.Forms.Button()
        Me.AwardBox.SuspendLayout()
        Me.ProgressBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'LOTWButton
        '
        Me.LOTWButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LOTWButton.Location = New System.Drawing.Point(337, 64)
        Me.LOTWButton.Name = "LOTWButton"
        Me.LOTWButton.Size = New System.Drawing.Size(99, 31)
        Me.LOTWButton.TabIndex = 0
        Me.LOTWButton.Text = "Browse"
        Me.LOTWButton.UseVisualStyleBackColor = True
        '
        'LoTWadifFile
        '
        Me.LoTWadifFile.Filter = "ADIF files (*.adi)|*.adi|All files (*.*)|*.*"
        '
        'LoTWfilenameTextBox
        '
        Me.LoTWfilenameTextBox.Location = New System.Drawing.Point(20, 75)
        Me.LoTWfilenameTextBox.Name = "LoTWfilenameTextBox"
        Me.LoTWfilenameTextBox.Size = New System.Drawing.Size(311, 20)
        Me.LoTWfilenameTextBox.TabIndex = 1
        '
        'DXQfilenameTextBox
        '
        Me.DXQfilenameTextBox.Location = New System.Drawing.Point(20, 135)
        Me.DXQfilenameTextBox.Name = "DXQfilenameTextBox"
        Me.DXQfilenameTextBox.Size = New System.Drawing.Size(311, 20)
        Me.DXQfilenameTextBox.TabIndex = 2
        '
        'DXQButton
        '
        Me.DXQButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DXQButton.Location = New System.Drawing.Point(337, 124)
        Me.DXQButton.Name = "DXQButton"
        Me.DXQButton.Size = New System.Drawing.Size(99, 31)
        Me.DXQButton.TabIndex = 3
        Me.DXQButton.Text = "Browse"
        Me.DXQButton.UseVisualStyleBackColor = True
        '
        'DXQexportFile
        '
        Me.DXQexportFile.Filter = "DX4Win (*.DXQ)|*.DXQ|All Files (*.*)|*.*"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(17, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(285, 15)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "1. Select the LoTW ADIF file from the LoTW website"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(17, 117)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(230, 15)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "2. Select the DX4Win .DXQ export log file"
        '
        'UpdateDXQButton
        '
        Me.UpdateDXQButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.UpdateDXQButton.Location = New System.Drawing.Point(20, 331)
        Me.UpdateDXQButton.Name = "UpdateDXQButton"
        Me.UpdateDXQButton.Size = New System.Drawing.Size(156, 31)
        Me.UpdateDXQButton.TabIndex = 8
        Me.UpdateDXQButton.Text = "4. Update DXQ Log File"
        Me.UpdateDXQButton.UseVisualStyleBackColor = True
        '
        'AwardLabel
        '
        Me.AwardLabel.AutoSize = True
        Me.AwardLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AwardLabel.Location = New System.Drawing.Point(17, 188)
        Me.AwardLabel.MaximumSize = New System.Drawing.Size(300, 200)
        Me.AwardLabel.Name = "AwardLabel"
        Me.AwardLabel.Size = New System.Drawing.Size(295, 75)
        Me.AwardLabel.TabIndex = 9
        Me.AwardLabel.Text = resources.GetString("AwardLabel.Text")
        '
        'AwardBox
        '
        Me.AwardBox.Controls.Add(Me.VUCCawardRButton)
        Me.AwardBox.Controls.Add(Me.WPXawardRButton)
        Me.AwardBox.Controls.Add(Me.WASawardRButton)
        Me.AwardBox.Controls.Add(Me.WAZawardRButton)
        Me.AwardBox.Controls.Add(Me.DXCCawardRButton)
        Me.AwardBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AwardBox.Location = New System.Drawing.Point(341, 177)
        Me.AwardBox.Name = "AwardBox"
        Me.AwardBox.Size = New System.Drawing.Size(95, 148)
        Me.AwardBox.TabIndex = 10
        Me.AwardBox.TabStop = False
        Me.AwardBox.Text = "Select Award"
        '
        'VUCCawardRButton
        '
        Me.VUCCawardRButton.AutoSize = True
        Me.VUCCawardRButton.Location = New System.Drawing.Point(15, 116)
        Me.VUCCawardRButton.Name = "VUCCawardRButton"
        Me.VUCCawardRButton.Size = New System.Drawing.Size(57, 19)
        Me.VUCCawardRButton.TabIndex = 4
        Me.VUCCawardRButton.TabStop = True
        Me.VUCCawardRButton.Text = "VUCC"
        Me.VUCCawardRButton.UseVisualStyleBackColor = True
        '
        'WPXawardRButton
        '
        Me.WPXawardRButton.AutoSize = True
        Me.WPXawardRButton.Location = New System.Drawing.Point(15, 93)
        Me.WPXawardRButton.Name = "WPXawardRButton"
        Me.WPXawardRButton.Size = New System.Drawing.Size(52, 19)
        Me.WPXawardRButton.TabIndex = 3
        Me.WPXawardRButton.TabStop = True
        Me.WPXawardRButton.Text = "WPX"
        Me.WPXawardRButton.UseVisualStyleBackColor = True
        '
        'WASawardRButton
        '
        Me.WASawardRButton.AutoSize = True
        Me.WASawardRButton.Location = New System.Drawing.Point(15, 70)
        Me.WASawardRButton.Name = "WASawardRButton"
        Me.WASawardRButton.Size = New System.Drawing.Size(51, 19)
        Me.WASawardRButton.TabIndex = 2
        Me.WASawardRButton.TabStop = True
        Me.WASawardRButton.Text = "WAS"
        Me.WASawardRButton.UseVisualStyleBackColor = True
        '
        'WAZawardRButton
        '
        Me.WAZawardRButton.AutoSize = True
        Me.WAZawardRButton.Location = New System.Drawing.Point(15, 47)
        Me.WAZawardRButton.Name = "WAZawardRButton"
        Me.WAZawardRButton.Size = New System.Drawing.Size(50, 19)
        Me.WAZawardRButton.TabIndex = 1
        Me.WAZawardRButton.TabStop = True
        Me.WAZawardRButton.Text = "WAZ"
        Me.WAZawardRButton.UseVisualStyleBackColor = True
        '
        'DXCCawardRButton
        '
        Me.DXCCawardRButton.AutoSize = True
        Me.DXCCawardRButton.Location = New System.Drawing.Point(15, 24)
        Me.DXCCawardRButton.Name = "DXCCawardRButton"
        Me.DXCCawardRButton.Size = New System.Drawing.Size(58, 19)
        Me.DXCCawardRButton.TabIndex = 0
        Me.DXCCawardRButton.TabStop = True
        Me.DXCCawardRButton.Text = "DXCC"
        Me.DXCCawardRButton.UseVisualStyleBackColor = True
        '
        'CancelButton1
        '
        Me.CancelButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CancelButton1.Location = New System.Drawing.Point(338, 331)
        Me.CancelButton1.Name = "CancelButton1"
        Me.CancelButton1.Size = New System.Drawing.Size(98, 31)
        Me.CancelButton1.TabIndex = 11
        Me.CancelButton1.Text = "Cancel"
        Me.CancelButton1.UseVisualStyleBackColor = True
        '
        'ProgressBox
        '
        Me.ProgressBox.BackColor = System.Drawing.SystemColors.Control
        Me.ProgressBox.Controls.Add(Me.NILErrorsLabel)
        Me.ProgressBox.Controls.Add(Me.CardcreditsLabel)
        Me.ProgressBox.Controls.Add(Me.LoTWcreditsLabel)
        Me.ProgressBox.Controls.Add(Me.NILerrorTextBox)
        Me.ProgressBox.Controls.Add(Me.CardcreditTextBox)
        Me.ProgressBox.Controls.Add(Me.LoTWcreditTextBox)
        Me.ProgressBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressBox.Location = New System.Drawing.Point(20, 177)
        Me.ProgressBox.Name = "ProgressBox"
        Me.ProgressBox.Size = New System.Drawing.Size(236, 101)
        Me.ProgressBox.TabIndex = 12
        Me.ProgressBox.TabStop = False
        Me.ProgressBox.Text = "Award Credit Statistics "
        '
        'NILErrorsLabel
        '
        Me.NILErrorsLabel.AutoSize = True
        Me.NILErrorsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NILErrorsLabel.Location = New System.Drawing.Point(63, 77)
        Me.NILErrorsLabel.Name = "NILErrorsLabel"
        Me.NILErrorsLabel.Size = New System.Drawing.Size(61, 15)
        Me.NILErrorsLabel.TabIndex = 5
        Me.NILErrorsLabel.Text = "NIL errors"
        '
        'CardcreditsLabel
        '
        Me.CardcreditsLabel.AutoSize = True
        Me.CardcreditsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CardcreditsLabel.Location = New System.Drawing.Point(63, 51)
        Me.CardcreditsLabel.Name = "CardcreditsLabel"
        Me.CardcreditsLabel.Size = New System.Drawing.Size(72, 15)
        Me.CardcreditsLabel.TabIndex = 4
        Me.CardcreditsLabel.Text = "Card credits"
        '
        'LoTWcreditsLabel
        '
        Me.LoTWcreditsLabel.AutoSize = True
        Me.LoTWcreditsLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LoTWcreditsLabel.Location = New System.Drawing.Point(63, 27)
        Me.LoTWcreditsLabel.Name = "LoTWcreditsLabel"
        Me.LoTWcreditsLabel.Size = New System.Drawing.Size(78, 15)
        Me.LoTWcreditsLabel.TabIndex = 3
        Me.LoTWcreditsLabel.Text = "LoTW credits"
        '
        'NILerrorTextBox
        '
        Me.NILerrorTextBox.Location = New System.Drawing.Point(147, 74)
        Me.NILerrorTextBox.Name = "NILerrorTextBox"
        Me.NILerrorTextBox.ReadOnly = True
        Me.NILerrorTextBox.Size = New System.Drawing.Size(79, 21)
        Me.NILerrorTextBox.TabIndex = 2
        '
        'CardcreditTextBox
        '
        Me.CardcreditTextBox.Location = New System.Drawing.Point(147, 50)
        Me.CardcreditTextBox.Name = "CardcreditTextBox"
        Me.CardcreditTextBox.ReadOnly = True
        Me.CardcreditTextBox.Size = New System.Drawing.Size(79, 21)
        Me.CardcreditTextBox.TabIndex = 1
        '
        'LoTWcreditTextBox
        '
        Me.LoTWcreditTextBox.Location = New System.Drawing.Point(147, 24)
        Me.LoTWcreditTextBox.Name = "LoTWcreditTextBox"
        Me.LoTWcreditTextBox.ReadOnly = True
        Me.LoTWcreditTextBox.Size = New System.Drawing.Size(79, 21)
        Me.LoTWcreditTextBox.TabIndex = 0
        '
        'DoneButton
        '
        Me.DoneButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DoneButton.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DoneButton.Location = New System.Drawing.Point(20, 331)
        Me.DoneButton.Name = "DoneButton"
        Me.DoneButton.Size = New System.Drawing.Size(98, 31)
        Me.DoneButton.TabIndex = 13
        Me.DoneButton.Text = "5. Done!"
        Me.DoneButton.UseVisualStyleBackColor = True
        '
        'ProgressBarTextBox
        '
        Me.ProgressBarTextBox.Font = New System.Drawing.Font("Consolas", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ProgressBarTextBox.Location = New System.Drawing.Point(20, 300)
        Me.ProgressBarTextBox.Name = "ProgressBarTextBox"
        Me.ProgressBarTextBox.Size = New System.Drawing.Size(315, 22)
        Me.ProgressBarTextBox.TabIndex = 15
        Me.ProgressBarTextBox.Visible = False
        '
        'TitleLabel
        '
        Me.TitleLabel.AutoSize = True
        Me.TitleLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TitleLabel.Location = New System.Drawing.Point(17, 19)
        Me.TitleLabel.Name = "TitleLabel"
        Me.TitleLabel.Size = New System.Drawing.Size(403, 13)
        Me.TitleLabel.TabIndex = 16
        Me.TitleLabel.Text = "Import DXKeeper LoTW Credits into DX4WIN v8.x Award Credit matrix"
        '
        'SearchBackgroundWorker
        '
        Me.SearchBackgroundWorker.WorkerReportsProgress = True
        Me.SearchBackgroundWorker.WorkerSupportsCancellation = True
        '
        'WebHelpButton
        '
        Me.WebHelpButton.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WebHelpButton.Location = New System.Drawing.Point(204, 331)
        Me.WebHelpButton.Name = "WebHelpButton"
        Me.WebHelpButton.Size = New System.Drawing.Size(103, 31)
        Me.WebHelpButton.TabIndex = 17
        Me.WebHelpButton.Text = "Website Help"
        Me.WebHelpButton.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(448, 376)
        Me.Controls.Add(Me.WebHelpButton)
        Me.Controls.Add(Me.TitleLabel)
        Me.Controls.Add(Me.ProgressBarTextBox)
        Me.Controls.Add(Me.DoneButton)
        Me.Controls.Add(Me.ProgressBox)
        Me.Controls.Add(Me.CancelButton1)
        Me.Controls.Add(Me.AwardBox)
        Me.Controls.Add(Me.AwardLabel)
        Me.Controls.Add(Me.UpdateDXQButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DXQButton)
        Me.Controls.Add(Me.DXQfilenameTextBox)
        Me.Controls.Add(Me.LoTWfilenameTextBox)
        Me.Controls.Add(Me.LOTWButton)
        Me.Name = "Form1"
        Me.Text = "LoTW Query ADIF to DX4Win v2.0a         by BELVOVO"
        Me.AwardBox.ResumeLayout(False)
        Me.AwardBox.PerformLayout()
        Me.ProgressBox.ResumeLayout(False)
        Me.ProgressBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LOTWButton As System.Windows.Forms.Button
    Friend WithEvents LoTWadifFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LoTWfilenameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DXQfilenameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DXQButton As System.Windows.Forms.Button
    Friend WithEvents DXQexportFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents UpdateDXQButton As System.Windows.Forms.Button
    Friend WithEvents AwardLabel As System.Windows.Forms.Label
    Friend WithEvents AwardBox As System.Windows.Forms.GroupBox
    Friend WithEvents WPXawardRButton As System.Windows.Forms.RadioButton
    Friend WithEvents WASawardRButton As System.Windows.Forms.RadioButton
    Friend WithEvents WAZawardRButton As System.Windows.Forms.RadioButton
    Friend WithEvents DXCCawardRButton As System.Windows.Forms.RadioButton
    Friend WithEvents VUCCawardRButton As System.Windows.Forms.RadioButton
    Friend WithEvents CancelButton1 As System.Windows.Forms.Button
    Friend WithEvents ProgressBox As System.Windows.Forms.GroupBox
    Friend WithEvents LoTWcreditTextBox As System.Windows.Forms.TextBox
    Friend WithEvents NILErrorsLabel As System.Windows.Forms.Label
    Friend WithEvents CardcreditsLabel As System.Windows.Forms.Label
    Friend WithEvents LoTWcreditsLabel As System.Windows.Forms.Label
    Friend WithEvents NILerrorTextBox As System.Windows.Forms.TextBox
    Friend WithEvents CardcreditTextBox As System.Windows.Forms.TextBox
    Friend WithEvents DoneButton As System.Windows.Forms.Button
    Friend WithEvents ProgressBarTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents SearchBackgroundWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents WebHelpButton As System.Windows.Forms.Button

End Class
