<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDriverRaceInfo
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
        Me.grpDriverInfo = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtDriverPosition = New System.Windows.Forms.TextBox()
        Me.txtDriverID = New System.Windows.Forms.TextBox()
        Me.txtDriverCar = New System.Windows.Forms.TextBox()
        Me.txtDriverName = New System.Windows.Forms.TextBox()
        Me.grpRaceInfo = New System.Windows.Forms.GroupBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtRacetime = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRaceLaps = New System.Windows.Forms.TextBox()
        Me.txtNumberOfDrivers = New System.Windows.Forms.TextBox()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.txtWeather = New System.Windows.Forms.TextBox()
        Me.txtWind = New System.Windows.Forms.TextBox()
        Me.grpDriverInfo.SuspendLayout()
        Me.grpRaceInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpDriverInfo
        '
        Me.grpDriverInfo.Controls.Add(Me.Label13)
        Me.grpDriverInfo.Controls.Add(Me.Label12)
        Me.grpDriverInfo.Controls.Add(Me.Label10)
        Me.grpDriverInfo.Controls.Add(Me.Label9)
        Me.grpDriverInfo.Controls.Add(Me.txtDriverPosition)
        Me.grpDriverInfo.Controls.Add(Me.txtDriverID)
        Me.grpDriverInfo.Controls.Add(Me.txtDriverCar)
        Me.grpDriverInfo.Controls.Add(Me.txtDriverName)
        Me.grpDriverInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpDriverInfo.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDriverInfo.Location = New System.Drawing.Point(12, 12)
        Me.grpDriverInfo.Name = "grpDriverInfo"
        Me.grpDriverInfo.Size = New System.Drawing.Size(258, 146)
        Me.grpDriverInfo.TabIndex = 20
        Me.grpDriverInfo.TabStop = False
        Me.grpDriverInfo.Text = "Driver Info"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(16, 119)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(62, 15)
        Me.Label13.TabIndex = 20
        Me.Label13.Text = "Driver Car"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(16, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(76, 15)
        Me.Label12.TabIndex = 19
        Me.Label12.Text = "Driver Name"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(16, 45)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(87, 15)
        Me.Label10.TabIndex = 17
        Me.Label10.Text = "Driver Position"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(16, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(19, 15)
        Me.Label9.TabIndex = 16
        Me.Label9.Text = "ID"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtDriverPosition
        '
        Me.txtDriverPosition.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDriverPosition.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDriverPosition.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDriverPosition.Location = New System.Drawing.Point(161, 43)
        Me.txtDriverPosition.Name = "txtDriverPosition"
        Me.txtDriverPosition.Size = New System.Drawing.Size(90, 14)
        Me.txtDriverPosition.TabIndex = 7
        Me.txtDriverPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDriverID
        '
        Me.txtDriverID.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDriverID.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDriverID.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDriverID.Location = New System.Drawing.Point(161, 18)
        Me.txtDriverID.Name = "txtDriverID"
        Me.txtDriverID.Size = New System.Drawing.Size(90, 14)
        Me.txtDriverID.TabIndex = 13
        Me.txtDriverID.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDriverCar
        '
        Me.txtDriverCar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDriverCar.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDriverCar.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDriverCar.Location = New System.Drawing.Point(161, 115)
        Me.txtDriverCar.Name = "txtDriverCar"
        Me.txtDriverCar.Size = New System.Drawing.Size(90, 14)
        Me.txtDriverCar.TabIndex = 15
        Me.txtDriverCar.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDriverName
        '
        Me.txtDriverName.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtDriverName.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtDriverName.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDriverName.Location = New System.Drawing.Point(108, 91)
        Me.txtDriverName.Name = "txtDriverName"
        Me.txtDriverName.Size = New System.Drawing.Size(142, 14)
        Me.txtDriverName.TabIndex = 14
        Me.txtDriverName.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'grpRaceInfo
        '
        Me.grpRaceInfo.Controls.Add(Me.Label14)
        Me.grpRaceInfo.Controls.Add(Me.txtRacetime)
        Me.grpRaceInfo.Controls.Add(Me.Label8)
        Me.grpRaceInfo.Controls.Add(Me.Label7)
        Me.grpRaceInfo.Controls.Add(Me.Label6)
        Me.grpRaceInfo.Controls.Add(Me.Label5)
        Me.grpRaceInfo.Controls.Add(Me.Label4)
        Me.grpRaceInfo.Controls.Add(Me.txtRaceLaps)
        Me.grpRaceInfo.Controls.Add(Me.txtNumberOfDrivers)
        Me.grpRaceInfo.Controls.Add(Me.txtLocation)
        Me.grpRaceInfo.Controls.Add(Me.txtWeather)
        Me.grpRaceInfo.Controls.Add(Me.txtWind)
        Me.grpRaceInfo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grpRaceInfo.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpRaceInfo.Location = New System.Drawing.Point(12, 164)
        Me.grpRaceInfo.Name = "grpRaceInfo"
        Me.grpRaceInfo.Size = New System.Drawing.Size(258, 174)
        Me.grpRaceInfo.TabIndex = 19
        Me.grpRaceInfo.TabStop = False
        Me.grpRaceInfo.Text = "Race Info"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(17, 142)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(60, 15)
        Me.Label14.TabIndex = 18
        Me.Label14.Text = "Racetime"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRacetime
        '
        Me.txtRacetime.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRacetime.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRacetime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRacetime.Location = New System.Drawing.Point(161, 142)
        Me.txtRacetime.Name = "txtRacetime"
        Me.txtRacetime.Size = New System.Drawing.Size(90, 14)
        Me.txtRacetime.TabIndex = 17
        Me.txtRacetime.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(17, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 15)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Wind"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(17, 95)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(53, 15)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "Weather"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(17, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(54, 15)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "Location"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(17, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(46, 15)
        Me.Label5.TabIndex = 13
        Me.Label5.Text = "Drivers"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(16, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 15)
        Me.Label4.TabIndex = 12
        Me.Label4.Text = "Race Laps"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRaceLaps
        '
        Me.txtRaceLaps.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtRaceLaps.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtRaceLaps.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRaceLaps.Location = New System.Drawing.Point(161, 20)
        Me.txtRaceLaps.Name = "txtRaceLaps"
        Me.txtRaceLaps.Size = New System.Drawing.Size(90, 14)
        Me.txtRaceLaps.TabIndex = 8
        Me.txtRaceLaps.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtNumberOfDrivers
        '
        Me.txtNumberOfDrivers.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtNumberOfDrivers.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNumberOfDrivers.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumberOfDrivers.Location = New System.Drawing.Point(161, 44)
        Me.txtNumberOfDrivers.Name = "txtNumberOfDrivers"
        Me.txtNumberOfDrivers.Size = New System.Drawing.Size(90, 14)
        Me.txtNumberOfDrivers.TabIndex = 0
        Me.txtNumberOfDrivers.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtLocation
        '
        Me.txtLocation.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtLocation.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtLocation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLocation.Location = New System.Drawing.Point(85, 68)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(166, 14)
        Me.txtLocation.TabIndex = 9
        Me.txtLocation.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWeather
        '
        Me.txtWeather.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtWeather.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWeather.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWeather.Location = New System.Drawing.Point(161, 92)
        Me.txtWeather.Name = "txtWeather"
        Me.txtWeather.Size = New System.Drawing.Size(90, 14)
        Me.txtWeather.TabIndex = 10
        Me.txtWeather.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtWind
        '
        Me.txtWind.BackColor = System.Drawing.Color.WhiteSmoke
        Me.txtWind.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtWind.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtWind.Location = New System.Drawing.Point(161, 117)
        Me.txtWind.Name = "txtWind"
        Me.txtWind.Size = New System.Drawing.Size(90, 14)
        Me.txtWind.TabIndex = 11
        Me.txtWind.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'frmDriverRaceInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(280, 356)
        Me.Controls.Add(Me.grpDriverInfo)
        Me.Controls.Add(Me.grpRaceInfo)
        Me.Name = "frmDriverRaceInfo"
        Me.Text = "frmDriverRaceInfo"
        Me.grpDriverInfo.ResumeLayout(False)
        Me.grpDriverInfo.PerformLayout()
        Me.grpRaceInfo.ResumeLayout(False)
        Me.grpRaceInfo.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpDriverInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDriverPosition As System.Windows.Forms.TextBox
    Friend WithEvents txtDriverID As System.Windows.Forms.TextBox
    Friend WithEvents txtDriverCar As System.Windows.Forms.TextBox
    Friend WithEvents txtDriverName As System.Windows.Forms.TextBox
    Friend WithEvents grpRaceInfo As System.Windows.Forms.GroupBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtRacetime As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRaceLaps As System.Windows.Forms.TextBox
    Friend WithEvents txtNumberOfDrivers As System.Windows.Forms.TextBox
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtWeather As System.Windows.Forms.TextBox
    Friend WithEvents txtWind As System.Windows.Forms.TextBox
End Class
