<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AeroForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AeroForm))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.SaveKeyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisitNuSoftsWebsiteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.savebtn = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.printbtn = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.visitbtn = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(-62, 91)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Label1"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(170, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(609, 24)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = " Note You require an Internet connection to get your IP Address."
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 71.99999!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.DodgerBlue
        Me.Label3.Location = New System.Drawing.Point(162, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(635, 108)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "IP ADDRESS"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveKeyToolStripMenuItem, Me.PrintToolStripMenuItem, Me.VisitNuSoftsWebsiteToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(193, 70)
        '
        'SaveKeyToolStripMenuItem
        '
        Me.SaveKeyToolStripMenuItem.Name = "SaveKeyToolStripMenuItem"
        Me.SaveKeyToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SaveKeyToolStripMenuItem.Text = "Save to .txt document"
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.PrintToolStripMenuItem.Text = "Print"
        '
        'VisitNuSoftsWebsiteToolStripMenuItem
        '
        Me.VisitNuSoftsWebsiteToolStripMenuItem.Name = "VisitNuSoftsWebsiteToolStripMenuItem"
        Me.VisitNuSoftsWebsiteToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.VisitNuSoftsWebsiteToolStripMenuItem.Text = "Visit EvveLia's website"
        '
        'RichTextBox1
        '
        Me.RichTextBox1.Location = New System.Drawing.Point(583, 73)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.Size = New System.Drawing.Size(171, 118)
        Me.RichTextBox1.TabIndex = 6
        Me.RichTextBox1.Text = "IP ADDRESS:            " & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.RichTextBox1.Visible = False
        '
        'PrintDocument1
        '
        '
        'savebtn
        '
        Me.savebtn.Location = New System.Drawing.Point(13, 29)
        Me.savebtn.Name = "savebtn"
        Me.savebtn.Size = New System.Drawing.Size(143, 39)
        Me.savebtn.TabIndex = 10
        Me.savebtn.Values.Text = "Save my IP Address"
        '
        'printbtn
        '
        Me.printbtn.Location = New System.Drawing.Point(12, 77)
        Me.printbtn.Name = "printbtn"
        Me.printbtn.Size = New System.Drawing.Size(143, 40)
        Me.printbtn.TabIndex = 11
        Me.printbtn.Values.Text = "Print my IP Address"
        '
        'visitbtn
        '
        Me.visitbtn.Location = New System.Drawing.Point(12, 123)
        Me.visitbtn.Name = "visitbtn"
        Me.visitbtn.Size = New System.Drawing.Size(143, 40)
        Me.visitbtn.TabIndex = 12
        Me.visitbtn.Values.Text = "Visit Official Website"
        '
        'AeroForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(791, 204)
        Me.ContextMenuStrip = Me.ContextMenuStrip1
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.printbtn)
        Me.Controls.Add(Me.savebtn)
        Me.Controls.Add(Me.visitbtn)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Label2)
        Me.ForeColor = System.Drawing.Color.White
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "AeroForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "IP Address Fetcher"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents SaveKeyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VisitNuSoftsWebsiteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents savebtn As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents printbtn As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents visitbtn As ComponentFactory.Krypton.Toolkit.KryptonButton

End Class
