<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmActiveDriver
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
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.lblBehindName = New System.Windows.Forms.Label
        Me.lblBehindGap = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lblFrontName = New System.Windows.Forms.Label
        Me.lblFrontGap = New System.Windows.Forms.Label
        Me.lblPenalty = New System.Windows.Forms.Label
        Me.lblPitstops = New System.Windows.Forms.Label
        Me.lblLaps = New System.Windows.Forms.Label
        Me.lblPosition = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.SystemColors.Info
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.lblPenalty)
        Me.GroupBox1.Controls.Add(Me.lblPitstops)
        Me.GroupBox1.Controls.Add(Me.lblLaps)
        Me.GroupBox1.Controls.Add(Me.lblPosition)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(371, 113)
        Me.GroupBox1.TabIndex = 22
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Active Drivers Detail"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.lblBehindName)
        Me.GroupBox3.Controls.Add(Me.lblBehindGap)
        Me.GroupBox3.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox3.Location = New System.Drawing.Point(129, 61)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(235, 41)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Behind"
        '
        'lblBehindName
        '
        Me.lblBehindName.AutoSize = True
        Me.lblBehindName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBehindName.Location = New System.Drawing.Point(6, 15)
        Me.lblBehindName.Name = "lblBehindName"
        Me.lblBehindName.Size = New System.Drawing.Size(16, 15)
        Me.lblBehindName.TabIndex = 13
        Me.lblBehindName.Text = "..."
        Me.lblBehindName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblBehindGap
        '
        Me.lblBehindGap.AutoSize = True
        Me.lblBehindGap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBehindGap.Location = New System.Drawing.Point(183, 15)
        Me.lblBehindGap.Name = "lblBehindGap"
        Me.lblBehindGap.Size = New System.Drawing.Size(31, 15)
        Me.lblBehindGap.TabIndex = 11
        Me.lblBehindGap.Text = "0.00"
        Me.lblBehindGap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lblFrontName)
        Me.GroupBox2.Controls.Add(Me.lblFrontGap)
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox2.Location = New System.Drawing.Point(129, 14)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(235, 41)
        Me.GroupBox2.TabIndex = 14
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Front"
        '
        'lblFrontName
        '
        Me.lblFrontName.AutoSize = True
        Me.lblFrontName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrontName.Location = New System.Drawing.Point(6, 17)
        Me.lblFrontName.Name = "lblFrontName"
        Me.lblFrontName.Size = New System.Drawing.Size(16, 15)
        Me.lblFrontName.TabIndex = 12
        Me.lblFrontName.Text = "..."
        Me.lblFrontName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblFrontGap
        '
        Me.lblFrontGap.AutoSize = True
        Me.lblFrontGap.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFrontGap.Location = New System.Drawing.Point(183, 17)
        Me.lblFrontGap.Name = "lblFrontGap"
        Me.lblFrontGap.Size = New System.Drawing.Size(31, 15)
        Me.lblFrontGap.TabIndex = 10
        Me.lblFrontGap.Text = "0.00"
        Me.lblFrontGap.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPenalty
        '
        Me.lblPenalty.AutoSize = True
        Me.lblPenalty.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPenalty.Location = New System.Drawing.Point(98, 86)
        Me.lblPenalty.Name = "lblPenalty"
        Me.lblPenalty.Size = New System.Drawing.Size(21, 15)
        Me.lblPenalty.TabIndex = 9
        Me.lblPenalty.Text = "no"
        Me.lblPenalty.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPitstops
        '
        Me.lblPitstops.AutoSize = True
        Me.lblPitstops.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPitstops.Location = New System.Drawing.Point(105, 65)
        Me.lblPitstops.Name = "lblPitstops"
        Me.lblPitstops.Size = New System.Drawing.Size(14, 15)
        Me.lblPitstops.TabIndex = 8
        Me.lblPitstops.Text = "0"
        Me.lblPitstops.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLaps
        '
        Me.lblLaps.AutoSize = True
        Me.lblLaps.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLaps.Location = New System.Drawing.Point(82, 44)
        Me.lblLaps.Name = "lblLaps"
        Me.lblLaps.Size = New System.Drawing.Size(37, 15)
        Me.lblLaps.TabIndex = 7
        Me.lblLaps.Text = "0 / 20"
        Me.lblLaps.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPosition
        '
        Me.lblPosition.AutoSize = True
        Me.lblPosition.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPosition.Location = New System.Drawing.Point(82, 23)
        Me.lblPosition.Name = "lblPosition"
        Me.lblPosition.Size = New System.Drawing.Size(37, 15)
        Me.lblPosition.TabIndex = 6
        Me.lblPosition.Text = "0 / 17"
        Me.lblPosition.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(6, 65)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 15)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "Pitstops"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(6, 86)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(47, 15)
        Me.Label17.TabIndex = 2
        Me.Label17.Text = "Penalty"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 44)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(35, 15)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Laps"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(6, 23)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 15)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "Pos"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmActiveDriver
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Info
        Me.ClientSize = New System.Drawing.Size(395, 138)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frmActiveDriver"
        Me.Text = "frmActiveDriver"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents lblBehindName As System.Windows.Forms.Label
    Friend WithEvents lblBehindGap As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblFrontName As System.Windows.Forms.Label
    Friend WithEvents lblFrontGap As System.Windows.Forms.Label
    Friend WithEvents lblPenalty As System.Windows.Forms.Label
    Friend WithEvents lblPitstops As System.Windows.Forms.Label
    Friend WithEvents lblLaps As System.Windows.Forms.Label
    Friend WithEvents lblPosition As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
