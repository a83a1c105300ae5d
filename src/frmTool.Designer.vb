<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTool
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTool))
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdConnect = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdRangliste = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdInCar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdDriverRaceInfo = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdActiveDriver = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdSplitTimes = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdDiagramm = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.lblStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator1, Me.cmdConnect, Me.ToolStripSeparator9, Me.cmdRangliste, Me.ToolStripSeparator10, Me.cmdInCar, Me.ToolStripSeparator11, Me.cmdDriverRaceInfo, Me.ToolStripSeparator2, Me.cmdActiveDriver, Me.ToolStripSeparator12, Me.cmdSplitTimes, Me.ToolStripSeparator13, Me.cmdDiagramm, Me.ToolStripSeparator3})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(604, 25)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cmdConnect
        '
        Me.cmdConnect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdConnect.Image = CType(resources.GetObject("cmdConnect.Image"), System.Drawing.Image)
        Me.cmdConnect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdConnect.Name = "cmdConnect"
        Me.cmdConnect.Size = New System.Drawing.Size(51, 22)
        Me.cmdConnect.Text = "Connect"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 25)
        '
        'cmdRangliste
        '
        Me.cmdRangliste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdRangliste.Image = CType(resources.GetObject("cmdRangliste.Image"), System.Drawing.Image)
        Me.cmdRangliste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRangliste.Name = "cmdRangliste"
        Me.cmdRangliste.Size = New System.Drawing.Size(49, 22)
        Me.cmdRangliste.Text = "Grid List"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 25)
        '
        'cmdInCar
        '
        Me.cmdInCar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdInCar.Image = CType(resources.GetObject("cmdInCar.Image"), System.Drawing.Image)
        Me.cmdInCar.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInCar.Name = "cmdInCar"
        Me.cmdInCar.Size = New System.Drawing.Size(41, 22)
        Me.cmdInCar.Text = "In Car"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(6, 25)
        '
        'cmdDriverRaceInfo
        '
        Me.cmdDriverRaceInfo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdDriverRaceInfo.Image = CType(resources.GetObject("cmdDriverRaceInfo.Image"), System.Drawing.Image)
        Me.cmdDriverRaceInfo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDriverRaceInfo.Name = "cmdDriverRaceInfo"
        Me.cmdDriverRaceInfo.Size = New System.Drawing.Size(111, 22)
        Me.cmdDriverRaceInfo.Text = "Driver and Race Info"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'cmdActiveDriver
        '
        Me.cmdActiveDriver.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdActiveDriver.Image = CType(resources.GetObject("cmdActiveDriver.Image"), System.Drawing.Image)
        Me.cmdActiveDriver.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdActiveDriver.Name = "cmdActiveDriver"
        Me.cmdActiveDriver.Size = New System.Drawing.Size(103, 22)
        Me.cmdActiveDriver.Text = "Active Driver Detail"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 25)
        '
        'cmdSplitTimes
        '
        Me.cmdSplitTimes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdSplitTimes.Image = CType(resources.GetObject("cmdSplitTimes.Image"), System.Drawing.Image)
        Me.cmdSplitTimes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdSplitTimes.Name = "cmdSplitTimes"
        Me.cmdSplitTimes.Size = New System.Drawing.Size(101, 22)
        Me.cmdSplitTimes.Text = "Split- and Laptimes"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 25)
        '
        'cmdDiagramm
        '
        Me.cmdDiagramm.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.cmdDiagramm.Image = CType(resources.GetObject("cmdDiagramm.Image"), System.Drawing.Image)
        Me.cmdDiagramm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDiagramm.Name = "cmdDiagramm"
        Me.cmdDiagramm.Size = New System.Drawing.Size(37, 22)
        Me.cmdDiagramm.Text = "Track"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.lblStatus})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 35)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(604, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'lblStatus
        '
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(38, 17)
        Me.lblStatus.Text = "Status"
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'frmTool
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 57)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.IsMdiContainer = True
        Me.Name = "frmTool"
        Me.Text = "frmTool"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents lblStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdConnect As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdRangliste As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdInCar As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDriverRaceInfo As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdActiveDriver As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdSplitTimes As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdDiagramm As System.Windows.Forms.ToolStripButton
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator

End Class
