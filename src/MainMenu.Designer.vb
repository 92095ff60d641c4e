<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainMenu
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
        Me.label11 = New System.Windows.Forms.Label()
        Me.buttonSetup = New System.Windows.Forms.Button()
        Me.label10 = New System.Windows.Forms.Label()
        Me.textBoxTeamCall = New System.Windows.Forms.TextBox()
        Me.label9 = New System.Windows.Forms.Label()
        Me.textBoxMyCall = New System.Windows.Forms.TextBox()
        Me.label8 = New System.Windows.Forms.Label()
        Me.label7 = New System.Windows.Forms.Label()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.LabelStatus = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.CheckBoxUpgrade = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'label11
        '
        Me.label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label11.Location = New System.Drawing.Point(132, 207)
        Me.label11.Name = "label11"
        Me.label11.Size = New System.Drawing.Size(541, 36)
        Me.label11.TabIndex = 27
        Me.label11.Text = "4. Download Road Runner Logger files from the PELTALIN Web Site"
        '
        'buttonSetup
        '
        Me.buttonSetup.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.buttonSetup.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.buttonSetup.Location = New System.Drawing.Point(295, 474)
        Me.buttonSetup.Name = "buttonSetup"
        Me.buttonSetup.Size = New System.Drawing.Size(211, 30)
        Me.buttonSetup.TabIndex = 26
        Me.buttonSetup.Text = "Setup the Application"
        Me.buttonSetup.UseVisualStyleBackColor = False
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label10.Location = New System.Drawing.Point(181, 364)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(410, 16)
        Me.label10.TabIndex = 25
        Me.label10.Text = "Leave the teammate call blank if you are not part of a team"
        '
        'textBoxTeamCall
        '
        Me.textBoxTeamCall.Font = New System.Drawing.Font("Consolas", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBoxTeamCall.Location = New System.Drawing.Point(409, 422)
        Me.textBoxTeamCall.Name = "textBoxTeamCall"
        Me.textBoxTeamCall.Size = New System.Drawing.Size(91, 27)
        Me.textBoxTeamCall.TabIndex = 24
        Me.textBoxTeamCall.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label9
        '
        Me.label9.AutoSize = True
        Me.label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label9.Location = New System.Drawing.Point(283, 425)
        Me.label9.Name = "label9"
        Me.label9.Size = New System.Drawing.Size(116, 16)
        Me.label9.TabIndex = 23
        Me.label9.Text = "Teammate Call:"
        '
        'textBoxMyCall
        '
        Me.textBoxMyCall.Font = New System.Drawing.Font("Consolas", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textBoxMyCall.Location = New System.Drawing.Point(409, 394)
        Me.textBoxMyCall.Name = "textBoxMyCall"
        Me.textBoxMyCall.Size = New System.Drawing.Size(91, 27)
        Me.textBoxMyCall.TabIndex = 22
        Me.textBoxMyCall.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'label8
        '
        Me.label8.AutoSize = True
        Me.label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label8.Location = New System.Drawing.Point(324, 397)
        Me.label8.Name = "label8"
        Me.label8.Size = New System.Drawing.Size(74, 16)
        Me.label8.TabIndex = 21
        Me.label8.Text = "Your Call:"
        '
        'label7
        '
        Me.label7.AutoSize = True
        Me.label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label7.Location = New System.Drawing.Point(80, 345)
        Me.label7.Name = "label7"
        Me.label7.Size = New System.Drawing.Size(603, 16)
        Me.label7.TabIndex = 20
        Me.label7.Text = "Enter Your call sign below, as well as any call sign for a person you regularly " & _
    "team with"
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label6.Location = New System.Drawing.Point(150, 189)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(480, 16)
        Me.label6.TabIndex = 19
        Me.label6.Text = "Other than the names, no modification will be made to any databases"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label5.Location = New System.Drawing.Point(132, 153)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(428, 16)
        Me.label5.TabIndex = 18
        Me.label5.Text = "3. Copy your existing databases from Logger 1 into this folder"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label4.Location = New System.Drawing.Point(132, 135)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(462, 16)
        Me.label4.TabIndex = 17
        Me.label4.Text = "2: Create the folder used for running (C:\RoadRunner Logger Data)"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label3.Location = New System.Drawing.Point(132, 117)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(465, 16)
        Me.label3.TabIndex = 16
        Me.label3.Text = "1: Idenify the call signs of the people using this logging application"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label2.Location = New System.Drawing.Point(83, 81)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(234, 16)
        Me.label2.TabIndex = 15
        Me.label2.Text = "Ir will perform the following tasks:"
        '
        'label1
        '
        Me.label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label1.Location = New System.Drawing.Point(26, 41)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(749, 30)
        Me.label1.TabIndex = 14
        Me.label1.Text = "This application will setup your computer for running Road Runner Logger (Logger2)"
        Me.label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabelStatus
        '
        Me.LabelStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelStatus.Location = New System.Drawing.Point(237, 519)
        Me.LabelStatus.Name = "LabelStatus"
        Me.LabelStatus.Size = New System.Drawing.Size(329, 23)
        Me.LabelStatus.TabIndex = 28
        Me.LabelStatus.Text = "Downloading Road Runner Logger"
        Me.LabelStatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelStatus.Visible = False
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(148, 171)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(462, 16)
        Me.Label12.TabIndex = 29
        Me.Label12.Text = "These files will be renamed to those uses by Road Runner Logger"
        '
        'CheckBoxUpgrade
        '
        Me.CheckBoxUpgrade.AutoSize = True
        Me.CheckBoxUpgrade.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxUpgrade.Location = New System.Drawing.Point(303, 290)
        Me.CheckBoxUpgrade.Name = "CheckBoxUpgrade"
        Me.CheckBoxUpgrade.Size = New System.Drawing.Size(194, 20)
        Me.CheckBoxUpgrade.TabIndex = 30
        Me.CheckBoxUpgrade.Text = "Upgrade From Logger 1"
        Me.CheckBoxUpgrade.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(108, 267)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(585, 16)
        Me.Label13.TabIndex = 31
        Me.Label13.Text = "If you have used Logger 1 and have data on this computer, click the checkbox belo" & _
    "w"
        '
        'MainMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Yellow
        Me.ClientSize = New System.Drawing.Size(800, 569)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.CheckBoxUpgrade)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.LabelStatus)
        Me.Controls.Add(Me.label11)
        Me.Controls.Add(Me.buttonSetup)
        Me.Controls.Add(Me.label10)
        Me.Controls.Add(Me.textBoxTeamCall)
        Me.Controls.Add(Me.label9)
        Me.Controls.Add(Me.textBoxMyCall)
        Me.Controls.Add(Me.label8)
        Me.Controls.Add(Me.label7)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MainMenu"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Logger 2 Setup For Testin"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents label11 As Label
    Private WithEvents buttonSetup As Button
    Private WithEvents label10 As Label
    Private WithEvents textBoxTeamCall As TextBox
    Private WithEvents label9 As Label
    Private WithEvents textBoxMyCall As TextBox
    Private WithEvents label8 As Label
    Private WithEvents label7 As Label
    Private WithEvents label6 As Label
    Private WithEvents label5 As Label
    Private WithEvents label4 As Label
    Private WithEvents label3 As Label
    Private WithEvents label2 As Label
    Private WithEvents label1 As Label
    Friend WithEvents LabelStatus As Label
    Private WithEvents Label12 As Label
    Friend WithEvents CheckBoxUpgrade As CheckBox
    Friend WithEvents Label13 As Label
End Class
