<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AssassinTargetGen
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        InitializeComponent()
    End Sub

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AssassinTargetGen))
        Me.copyBtn = New System.Windows.Forms.Button
        Me.SaveButton = New System.Windows.Forms.Button
        Me.creditsPnl = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.linklbl = New System.Windows.Forms.Label
        Me.CSPlbl = New System.Windows.Forms.Label
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.genBtn = New System.Windows.Forms.Button
        Me.contentBox = New System.Windows.Forms.RichTextBox
        Me.creditsPnl.SuspendLayout()
        Me.SuspendLayout()
        '
        'copyBtn
        '
        Me.copyBtn.Location = New System.Drawing.Point(282, 338)
        Me.copyBtn.Name = "copyBtn"
        Me.copyBtn.Size = New System.Drawing.Size(101, 28)
        Me.copyBtn.TabIndex = 34
        Me.copyBtn.Text = "Copy to Clipboard"
        Me.copyBtn.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(389, 338)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(101, 28)
        Me.SaveButton.TabIndex = 33
        Me.SaveButton.Text = "Save to File"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'creditsPnl
        '
        Me.creditsPnl.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.creditsPnl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.creditsPnl.Controls.Add(Me.Label2)
        Me.creditsPnl.Controls.Add(Me.Label1)
        Me.creditsPnl.Controls.Add(Me.linklbl)
        Me.creditsPnl.Controls.Add(Me.CSPlbl)
        Me.creditsPnl.Location = New System.Drawing.Point(4, 375)
        Me.creditsPnl.Name = "creditsPnl"
        Me.creditsPnl.Size = New System.Drawing.Size(487, 24)
        Me.creditsPnl.TabIndex = 35
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.ForeColor = System.Drawing.Color.MidnightBlue
        Me.Label2.Location = New System.Drawing.Point(354, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(125, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "http://generators.example/"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(239, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Find more generators at"
        '
        'linklbl
        '
        Me.linklbl.AutoSize = True
        Me.linklbl.Cursor = System.Windows.Forms.Cursors.Hand
        Me.linklbl.ForeColor = System.Drawing.Color.MidnightBlue
        Me.linklbl.Location = New System.Drawing.Point(103, 4)
        Me.linklbl.Name = "linklbl"
        Me.linklbl.Size = New System.Drawing.Size(131, 13)
        Me.linklbl.TabIndex = 1
        Me.linklbl.Text = "Example Studio"
        '
        'CSPlbl
        '
        Me.CSPlbl.AutoSize = True
        Me.CSPlbl.Location = New System.Drawing.Point(4, 4)
        Me.CSPlbl.Name = "CSPlbl"
        Me.CSPlbl.Size = New System.Drawing.Size(102, 13)
        Me.CSPlbl.TabIndex = 0
        Me.CSPlbl.Text = "Target Generator by"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "rtf"
        Me.SaveFileDialog1.Filter = ".rtf file|*.rtf|determine file type by extension|*"
        '
        'genBtn
        '
        Me.genBtn.Location = New System.Drawing.Point(13, 331)
        Me.genBtn.Name = "genBtn"
        Me.genBtn.Size = New System.Drawing.Size(99, 38)
        Me.genBtn.TabIndex = 36
        Me.genBtn.Text = "Generate"
        Me.genBtn.UseVisualStyleBackColor = True
        '
        'contentBox
        '
        Me.contentBox.BackColor = System.Drawing.Color.White
        Me.contentBox.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.contentBox.DetectUrls = False
        Me.contentBox.EnableAutoDragDrop = True
        Me.contentBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.contentBox.Location = New System.Drawing.Point(4, 5)
        Me.contentBox.Name = "contentBox"
        Me.contentBox.ReadOnly = True
        Me.contentBox.Size = New System.Drawing.Size(487, 323)
        Me.contentBox.TabIndex = 37
        Me.contentBox.Text = ""
        '
        'AssassinTargetGen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 404)
        Me.Controls.Add(Me.contentBox)
        Me.Controls.Add(Me.genBtn)
        Me.Controls.Add(Me.creditsPnl)
        Me.Controls.Add(Me.copyBtn)
        Me.Controls.Add(Me.SaveButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(507, 438)
        Me.MinimumSize = New System.Drawing.Size(507, 438)
        Me.Name = "AssassinTargetGen"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "Assassination Target Generator"
        Me.creditsPnl.ResumeLayout(False)
        Me.creditsPnl.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents copyBtn As System.Windows.Forms.Button
    Friend WithEvents SaveButton As System.Windows.Forms.Button
    Friend WithEvents creditsPnl As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents linklbl As System.Windows.Forms.Label
    Friend WithEvents CSPlbl As System.Windows.Forms.Label
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents genBtn As System.Windows.Forms.Button
    Friend WithEvents contentBox As System.Windows.Forms.RichTextBox
End Class
