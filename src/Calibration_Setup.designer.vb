<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Calibration_Setup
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
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Calibration_Setup))
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.TextBox1 = New System.Windows.Forms.TextBox()
    Me.TextBox2 = New System.Windows.Forms.TextBox()
    Me.TextBox3 = New System.Windows.Forms.TextBox()
    Me.TextBox4 = New System.Windows.Forms.TextBox()
    Me.TextBox5 = New System.Windows.Forms.TextBox()
    Me.Start = New System.Windows.Forms.Button()
    Me.Cancel = New System.Windows.Forms.Button()
    Me.TextBox6 = New System.Windows.Forms.TextBox()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.SuspendLayout
    '
    'Label1
    '
    Me.Label1.AutoSize = true
    Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label1.Location = New System.Drawing.Point(16, 32)
    Me.Label1.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(192, 20)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Number of Calibrations"
    '
    'Label2
    '
    Me.Label2.AutoSize = true
    Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label2.Location = New System.Drawing.Point(16, 74)
    Me.Label2.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(107, 20)
    Me.Label2.TabIndex = 1
    Me.Label2.Text = "Voltage /mV"
    '
    'Label3
    '
    Me.Label3.AutoSize = true
    Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label3.Location = New System.Drawing.Point(16, 117)
    Me.Label3.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(140, 20)
    Me.Label3.TabIndex = 2
    Me.Label3.Text = "Fore Period /min"
    '
    'Label4
    '
    Me.Label4.AutoSize = true
    Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label4.Location = New System.Drawing.Point(16, 160)
    Me.Label4.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(141, 20)
    Me.Label4.TabIndex = 3
    Me.Label4.Text = "Main Period /min"
    '
    'Label5
    '
    Me.Label5.AutoSize = true
    Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label5.Location = New System.Drawing.Point(16, 200)
    Me.Label5.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(143, 20)
    Me.Label5.TabIndex = 4
    Me.Label5.Text = "After Period /min"
    '
    'TextBox1
    '
    Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.TextBox1.Location = New System.Drawing.Point(255, 32)
    Me.TextBox1.Name = "TextBox1"
    Me.TextBox1.Size = New System.Drawing.Size(76, 21)
    Me.TextBox1.TabIndex = 1
    Me.TextBox1.Text = "1"
    Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'TextBox2
    '
    Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.TextBox2.Location = New System.Drawing.Point(255, 73)
    Me.TextBox2.Name = "TextBox2"
    Me.TextBox2.Size = New System.Drawing.Size(76, 21)
    Me.TextBox2.TabIndex = 3
    Me.TextBox2.Text = "1500"
    Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'TextBox3
    '
    Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.TextBox3.Location = New System.Drawing.Point(255, 117)
    Me.TextBox3.Name = "TextBox3"
    Me.TextBox3.Size = New System.Drawing.Size(76, 21)
    Me.TextBox3.TabIndex = 4
    Me.TextBox3.Text = "10"
    Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'TextBox4
    '
    Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.TextBox4.Location = New System.Drawing.Point(255, 160)
    Me.TextBox4.Name = "TextBox4"
    Me.TextBox4.Size = New System.Drawing.Size(76, 21)
    Me.TextBox4.TabIndex = 5
    Me.TextBox4.Text = "5"
    Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'TextBox5
    '
    Me.TextBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.TextBox5.Location = New System.Drawing.Point(255, 199)
    Me.TextBox5.Name = "TextBox5"
    Me.TextBox5.Size = New System.Drawing.Size(76, 21)
    Me.TextBox5.TabIndex = 6
    Me.TextBox5.Text = "90"
    Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Start
    '
    Me.Start.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Start.Location = New System.Drawing.Point(191, 238)
    Me.Start.Name = "Start"
    Me.Start.Size = New System.Drawing.Size(75, 23)
    Me.Start.TabIndex = 7
    Me.Start.Text = "Start"
    Me.Start.UseVisualStyleBackColor = true
    '
    'Cancel
    '
    Me.Cancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Cancel.Location = New System.Drawing.Point(91, 238)
    Me.Cancel.Name = "Cancel"
    Me.Cancel.Size = New System.Drawing.Size(75, 23)
    Me.Cancel.TabIndex = 8
    Me.Cancel.Text = "Cancel"
    Me.Cancel.UseVisualStyleBackColor = true
    '
    'TextBox6
    '
    Me.TextBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.TextBox6.Location = New System.Drawing.Point(144, 73)
    Me.TextBox6.Name = "TextBox6"
    Me.TextBox6.Size = New System.Drawing.Size(76, 21)
    Me.TextBox6.TabIndex = 2
    Me.TextBox6.Text = "500"
    Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Label6
    '
    Me.Label6.AutoSize = true
    Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Label6.Location = New System.Drawing.Point(226, 73)
    Me.Label6.Margin = New System.Windows.Forms.Padding(5, 0, 5, 0)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(25, 20)
    Me.Label6.TabIndex = 13
    Me.Label6.Text = "to"
    '
    'Calibration_Setup
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(10!, 18!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(350, 277)
    Me.ControlBox = false
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.TextBox6)
    Me.Controls.Add(Me.Cancel)
    Me.Controls.Add(Me.Start)
    Me.Controls.Add(Me.TextBox5)
    Me.Controls.Add(Me.TextBox4)
    Me.Controls.Add(Me.TextBox3)
    Me.Controls.Add(Me.TextBox2)
    Me.Controls.Add(Me.TextBox1)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
    Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
    Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
    Me.Name = "Calibration_Setup"
    Me.Text = "Calibration Setup"
    Me.ResumeLayout(false)
    Me.PerformLayout

End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Start As System.Windows.Forms.Button
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
