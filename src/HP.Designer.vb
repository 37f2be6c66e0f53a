<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HP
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(460, 250)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "1. Type your reading in the box under Reading." & vbCrLf & _
            "2. Pick the day of the reading on the Start Day calendar." & vbCrLf & _
            "3. Press Submit. The reading must be a number." & vbCrLf & vbCrLf & _
            "To see your readings, pick a Start Day and an End Day. The End Day must not " & _
            "come before the Start Day." & vbCrLf & _
            "Show Average shows the average of the readings in that range." & vbCrLf & _
            "Print Range prints the readings in that range and their average." & vbCrLf & vbCrLf & _
            "Exit ends the program."
        '
        'HP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 268)
        Me.Controls.Add(Me.Label1)
        Me.Name = "HP"
        Me.Text = "Help"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label

End Class
