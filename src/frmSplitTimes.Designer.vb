<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSplitTimes
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.lblBestSplit3DriverName = New System.Windows.Forms.Label
        Me.lblBestSplit3 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.lblBestLapDriverName = New System.Windows.Forms.Label
        Me.lblBestLap = New System.Windows.Forms.Label
        Me.Label28 = New System.Windows.Forms.Label
        Me.lblBestSplit2DriverName = New System.Windows.Forms.Label
        Me.lblBestSplit1DriverName = New System.Windows.Forms.Label
        Me.lblBestSplit2 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.lblBestSplit1 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.lblMySplit3 = New System.Windows.Forms.Label
        Me.lblMyLap = New System.Windows.Forms.Label
        Me.lblMySplit2 = New System.Windows.Forms.Label
        Me.lblMySplit1 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.Controls.Add(Me.lblMySplit3)
        Me.GroupBox4.Controls.Add(Me.lblMyLap)
        Me.GroupBox4.Controls.Add(Me.lblMySplit2)
        Me.GroupBox4.Controls.Add(Me.lblMySplit1)
        Me.GroupBox4.Controls.Add(Me.lblBestSplit3DriverName)
        Me.GroupBox4.Controls.Add(Me.lblBestSplit3)
        Me.GroupBox4.Controls.Add(Me.Label31)
        Me.GroupBox4.Controls.Add(Me.lblBestLapDriverName)
        Me.GroupBox4.Controls.Add(Me.lblBestLap)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.lblBestSplit2DriverName)
        Me.GroupBox4.Controls.Add(Me.lblBestSplit1DriverName)
        Me.GroupBox4.Controls.Add(Me.lblBestSplit2)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.lblBestSplit1)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox4.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(267, 221)
        Me.GroupBox4.TabIndex = 23
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Best Split / Lap"
        '
        'lblBestSplit3DriverName
        '
        Me.lblBestSplit3DriverName.AutoSize = True
        Me.lblBestSplit3DriverName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBestSplit3DriverName.Location = New System.Drawing.Point(90, 145)
        Me.lblBestSplit3DriverName.Name = "lblBestSplit3DriverName"
        Me.lblBestSplit3DriverName.Size = New System.Drawing.Size(16, 15)
        Me.lblBestSplit3DriverName.TabIndex = 29
        Me.lblBestSplit3DriverName.Text = "..."
        Me.lblBestSplit3DriverName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBestSplit3DriverName.Visible = False
        '
        'lblBestSplit3
        '
        Me.lblBestSplit3.AutoSize = True
        Me.lblBestSplit3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBestSplit3.Location = New System.Drawing.Point(90, 130)
        Me.lblBestSplit3.Name = "lblBestSplit3"
        Me.lblBestSplit3.Size = New System.Drawing.Size(48, 15)
        Me.lblBestSplit3.TabIndex = 28
        Me.lblBestSplit3.Text = "0:00.00"
        Me.lblBestSplit3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBestSplit3.Visible = False
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(14, 130)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(41, 15)
        Me.Label31.TabIndex = 27
        Me.Label31.Text = "Split 3"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label31.Visible = False
        '
        'lblBestLapDriverName
        '
        Me.lblBestLapDriverName.AutoSize = True
        Me.lblBestLapDriverName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBestLapDriverName.Location = New System.Drawing.Point(90, 198)
        Me.lblBestLapDriverName.Name = "lblBestLapDriverName"
        Me.lblBestLapDriverName.Size = New System.Drawing.Size(16, 15)
        Me.lblBestLapDriverName.TabIndex = 26
        Me.lblBestLapDriverName.Text = "..."
        Me.lblBestLapDriverName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBestLapDriverName.Visible = False
        '
        'lblBestLap
        '
        Me.lblBestLap.AutoSize = True
        Me.lblBestLap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBestLap.Location = New System.Drawing.Point(90, 180)
        Me.lblBestLap.Name = "lblBestLap"
        Me.lblBestLap.Size = New System.Drawing.Size(48, 15)
        Me.lblBestLap.TabIndex = 25
        Me.lblBestLap.Text = "0:00.00"
        Me.lblBestLap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBestLap.Visible = False
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(14, 180)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(28, 15)
        Me.Label28.TabIndex = 24
        Me.Label28.Text = "Lap"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label28.Visible = False
        '
        'lblBestSplit2DriverName
        '
        Me.lblBestSplit2DriverName.AutoSize = True
        Me.lblBestSplit2DriverName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBestSplit2DriverName.Location = New System.Drawing.Point(90, 104)
        Me.lblBestSplit2DriverName.Name = "lblBestSplit2DriverName"
        Me.lblBestSplit2DriverName.Size = New System.Drawing.Size(16, 15)
        Me.lblBestSplit2DriverName.TabIndex = 22
        Me.lblBestSplit2DriverName.Text = "..."
        Me.lblBestSplit2DriverName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBestSplit2DriverName.Visible = False
        '
        'lblBestSplit1DriverName
        '
        Me.lblBestSplit1DriverName.AutoSize = True
        Me.lblBestSplit1DriverName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBestSplit1DriverName.Location = New System.Drawing.Point(90, 64)
        Me.lblBestSplit1DriverName.Name = "lblBestSplit1DriverName"
        Me.lblBestSplit1DriverName.Size = New System.Drawing.Size(16, 15)
        Me.lblBestSplit1DriverName.TabIndex = 23
        Me.lblBestSplit1DriverName.Text = "..."
        Me.lblBestSplit1DriverName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBestSplit1DriverName.Visible = False
        '
        'lblBestSplit2
        '
        Me.lblBestSplit2.AutoSize = True
        Me.lblBestSplit2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBestSplit2.Location = New System.Drawing.Point(90, 89)
        Me.lblBestSplit2.Name = "lblBestSplit2"
        Me.lblBestSplit2.Size = New System.Drawing.Size(48, 15)
        Me.lblBestSplit2.TabIndex = 21
        Me.lblBestSplit2.Text = "0:00.00"
        Me.lblBestSplit2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBestSplit2.Visible = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(14, 90)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(41, 15)
        Me.Label23.TabIndex = 20
        Me.Label23.Text = "Split 2"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label23.Visible = False
        '
        'lblBestSplit1
        '
        Me.lblBestSplit1.AutoSize = True
        Me.lblBestSplit1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBestSplit1.Location = New System.Drawing.Point(90, 49)
        Me.lblBestSplit1.Name = "lblBestSplit1"
        Me.lblBestSplit1.Size = New System.Drawing.Size(48, 15)
        Me.lblBestSplit1.TabIndex = 19
        Me.lblBestSplit1.Text = "0:00.00"
        Me.lblBestSplit1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblBestSplit1.Visible = False
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(14, 49)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(41, 15)
        Me.Label21.TabIndex = 18
        Me.Label21.Text = "Split 1"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label21.Visible = False
        '
        'lblMySplit3
        '
        Me.lblMySplit3.AutoSize = True
        Me.lblMySplit3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMySplit3.Location = New System.Drawing.Point(199, 130)
        Me.lblMySplit3.Name = "lblMySplit3"
        Me.lblMySplit3.Size = New System.Drawing.Size(48, 15)
        Me.lblMySplit3.TabIndex = 33
        Me.lblMySplit3.Text = "0:00.00"
        Me.lblMySplit3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMyLap
        '
        Me.lblMyLap.AutoSize = True
        Me.lblMyLap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMyLap.Location = New System.Drawing.Point(199, 180)
        Me.lblMyLap.Name = "lblMyLap"
        Me.lblMyLap.Size = New System.Drawing.Size(48, 15)
        Me.lblMyLap.TabIndex = 32
        Me.lblMyLap.Text = "0:00.00"
        Me.lblMyLap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMySplit2
        '
        Me.lblMySplit2.AutoSize = True
        Me.lblMySplit2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMySplit2.Location = New System.Drawing.Point(199, 89)
        Me.lblMySplit2.Name = "lblMySplit2"
        Me.lblMySplit2.Size = New System.Drawing.Size(48, 15)
        Me.lblMySplit2.TabIndex = 31
        Me.lblMySplit2.Text = "0:00.00"
        Me.lblMySplit2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblMySplit1
        '
        Me.lblMySplit1.AutoSize = True
        Me.lblMySplit1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMySplit1.Location = New System.Drawing.Point(199, 49)
        Me.lblMySplit1.Name = "lblMySplit1"
        Me.lblMySplit1.Size = New System.Drawing.Size(48, 15)
        Me.lblMySplit1.TabIndex = 30
        Me.lblMySplit1.Text = "0:00.00"
        Me.lblMySplit1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(106, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 15)
        Me.Label5.TabIndex = 34
        Me.Label5.Text = "Best"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(199, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 15)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Own"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmSplitTimes
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(304, 267)
        Me.Controls.Add(Me.GroupBox4)
        Me.Name = "frmSplitTimes"
        Me.Text = "frmSplitTimes"
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents lblBestSplit3DriverName As System.Windows.Forms.Label
    Friend WithEvents lblBestSplit3 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents lblBestLapDriverName As System.Windows.Forms.Label
    Friend WithEvents lblBestLap As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblBestSplit2DriverName As System.Windows.Forms.Label
    Friend WithEvents lblBestSplit1DriverName As System.Windows.Forms.Label
    Friend WithEvents lblBestSplit2 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblBestSplit1 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblMySplit3 As System.Windows.Forms.Label
    Friend WithEvents lblMyLap As System.Windows.Forms.Label
    Friend WithEvents lblMySplit2 As System.Windows.Forms.Label
    Friend WithEvents lblMySplit1 As System.Windows.Forms.Label
End Class
