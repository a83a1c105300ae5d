<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRangliste
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstRanking = New System.Windows.Forms.ListView()
        Me.lvDriverPosition = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvDriverLaps = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvDriverName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvDriverStops = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvDriverID = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.lvAction = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SuspendLayout()
        '
        'lstRanking
        '
        Me.lstRanking.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lstRanking.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.lvDriverPosition, Me.lvDriverLaps, Me.lvDriverName, Me.lvDriverStops, Me.lvDriverID, Me.lvAction})
        Me.lstRanking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstRanking.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstRanking.Location = New System.Drawing.Point(0, 0)
        Me.lstRanking.Name = "lstRanking"
        Me.lstRanking.Size = New System.Drawing.Size(604, 569)
        Me.lstRanking.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstRanking.TabIndex = 4
        Me.lstRanking.UseCompatibleStateImageBehavior = False
        Me.lstRanking.View = System.Windows.Forms.View.Details
        '
        'lvDriverPosition
        '
        Me.lvDriverPosition.Text = "Pos"
        Me.lvDriverPosition.Width = 50
        '
        'lvDriverLaps
        '
        Me.lvDriverLaps.Text = "Laps"
        Me.lvDriverLaps.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvDriverLaps.Width = 50
        '
        'lvDriverName
        '
        Me.lvDriverName.Text = "Name"
        Me.lvDriverName.Width = 150
        '
        'lvDriverStops
        '
        Me.lvDriverStops.Text = "Stops"
        Me.lvDriverStops.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvDriverStops.Width = 50
        '
        'lvDriverID
        '
        Me.lvDriverID.Text = "ID"
        Me.lvDriverID.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.lvDriverID.Width = 40
        '
        'lvAction
        '
        Me.lvAction.Text = "Last Action"
        Me.lvAction.Width = 258
        '
        'frmRangliste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(604, 569)
        Me.Controls.Add(Me.lstRanking)
        Me.Name = "frmRangliste"
        Me.Text = "frmRangliste"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstRanking As System.Windows.Forms.ListView
    Friend WithEvents lvDriverPosition As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvDriverLaps As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvDriverName As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvDriverStops As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvDriverID As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvAction As System.Windows.Forms.ColumnHeader
End Class
