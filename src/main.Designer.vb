<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main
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
        Me.btnSubmit = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.btnShareware = New System.Windows.Forms.Button
        Me.btnPrintRange = New System.Windows.Forms.Button
        Me.btnAverage = New System.Windows.Forms.Button
        Me.tbAverage = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.pdlList = New System.Windows.Forms.PrintDialog
        Me.pdList = New System.Drawing.Printing.PrintDocument
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.mcBP = New System.Windows.Forms.MonthCalendar
        Me.Label4 = New System.Windows.Forms.Label
        Me.mcBPE = New System.Windows.Forms.MonthCalendar
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbReading = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Location = New System.Drawing.Point(350, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(224, 25)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "PRIROTRA Technologies"
        '
        'btnSubmit
        '
        Me.btnSubmit.ForeColor = System.Drawing.Color.Blue
        Me.btnSubmit.Location = New System.Drawing.Point(73, 96)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(121, 23)
        Me.btnSubmit.TabIndex = 24
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.UseVisualStyleBackColor = True
        '
        'btnExit
        '
        Me.btnExit.ForeColor = System.Drawing.Color.Blue
        Me.btnExit.Location = New System.Drawing.Point(453, 454)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(121, 36)
        Me.btnExit.TabIndex = 25
        Me.btnExit.Text = "Exit"
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnHelp
        '
        Me.btnHelp.ForeColor = System.Drawing.Color.Blue
        Me.btnHelp.Location = New System.Drawing.Point(241, 369)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(149, 30)
        Me.btnHelp.TabIndex = 26
        Me.btnHelp.Text = "Help"
        Me.btnHelp.UseVisualStyleBackColor = True
        '
        'btnShareware
        '
        Me.btnShareware.ForeColor = System.Drawing.Color.Blue
        Me.btnShareware.Location = New System.Drawing.Point(16, 467)
        Me.btnShareware.Name = "btnShareware"
        Me.btnShareware.Size = New System.Drawing.Size(121, 23)
        Me.btnShareware.TabIndex = 27
        Me.btnShareware.Text = "Shareware $15 USD"
        Me.btnShareware.UseVisualStyleBackColor = True
        '
        'btnPrintRange
        '
        Me.btnPrintRange.ForeColor = System.Drawing.Color.Blue
        Me.btnPrintRange.Location = New System.Drawing.Point(434, 154)
        Me.btnPrintRange.Name = "btnPrintRange"
        Me.btnPrintRange.Size = New System.Drawing.Size(121, 23)
        Me.btnPrintRange.TabIndex = 28
        Me.btnPrintRange.Text = "Print Range"
        Me.btnPrintRange.UseVisualStyleBackColor = True
        '
        'btnAverage
        '
        Me.btnAverage.ForeColor = System.Drawing.Color.Blue
        Me.btnAverage.Location = New System.Drawing.Point(434, 183)
        Me.btnAverage.Name = "btnAverage"
        Me.btnAverage.Size = New System.Drawing.Size(121, 23)
        Me.btnAverage.TabIndex = 29
        Me.btnAverage.Text = "Show Average"
        Me.btnAverage.UseVisualStyleBackColor = True
        '
        'tbAverage
        '
        Me.tbAverage.ForeColor = System.Drawing.Color.Red
        Me.tbAverage.Location = New System.Drawing.Point(434, 249)
        Me.tbAverage.Name = "tbAverage"
        Me.tbAverage.Size = New System.Drawing.Size(121, 20)
        Me.tbAverage.TabIndex = 30
        Me.tbAverage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        Me.Label2.Location = New System.Drawing.Point(160, 350)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(230, 16)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Click Help Button for Instructions"
        '
        'pdlList
        '
        Me.pdlList.UseEXDialog = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(431, 220)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, 16)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Average Reading"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Red
        Me.Label3.Location = New System.Drawing.Point(12, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 24)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Blood Sugar"
        '
        'mcBP
        '
        Me.mcBP.Location = New System.Drawing.Point(16, 154)
        Me.mcBP.Name = "mcBP"
        Me.mcBP.TabIndex = 34
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Red
        Me.Label4.Location = New System.Drawing.Point(12, 32)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 24)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Reading"
        '
        'mcBPE
        '
        Me.mcBPE.Location = New System.Drawing.Point(212, 154)
        Me.mcBPE.Name = "mcBPE"
        Me.mcBPE.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Blue
        Me.Label6.Location = New System.Drawing.Point(13, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(72, 16)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "Start Day"
        '
        'tbReading
        '
        Me.tbReading.Location = New System.Drawing.Point(16, 70)
        Me.tbReading.Name = "tbReading"
        Me.tbReading.Size = New System.Drawing.Size(178, 20)
        Me.tbReading.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(209, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 16)
        Me.Label7.TabIndex = 36
        Me.Label7.Text = "End Day"
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 516)
        Me.Controls.Add(Me.tbReading)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.mcBPE)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.tbAverage)
        Me.Controls.Add(Me.btnAverage)
        Me.Controls.Add(Me.btnPrintRange)
        Me.Controls.Add(Me.mcBP)
        Me.Controls.Add(Me.btnShareware)
        Me.Controls.Add(Me.btnHelp)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.Label1)
        Me.Name = "main"
        Me.Text = "Blood Sugar Tracker"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnShareware As System.Windows.Forms.Button
    Friend WithEvents btnPrintRange As System.Windows.Forms.Button
    Friend WithEvents btnAverage As System.Windows.Forms.Button
    Friend WithEvents tbAverage As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pdlList As System.Windows.Forms.PrintDialog
    Friend WithEvents pdList As System.Drawing.Printing.PrintDocument
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents mcBP As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents mcBPE As System.Windows.Forms.MonthCalendar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbReading As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
