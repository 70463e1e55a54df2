<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents TableLayoutPanel As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents LogoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents LabelProductName As System.Windows.Forms.Label
    Friend WithEvents LabelVersion As System.Windows.Forms.Label
    Friend WithEvents LabelCompanyName As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
      Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutBox1))
      Me.TableLayoutPanel = New System.Windows.Forms.TableLayoutPanel()
      Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
      Me.OKButton = New System.Windows.Forms.Button()
      Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
      Me.LogoPictureBox = New System.Windows.Forms.PictureBox()
      Me.LabelProductName = New System.Windows.Forms.Label()
      Me.LabelVersion = New System.Windows.Forms.Label()
      Me.LabelCopyright = New System.Windows.Forms.Label()
      Me.LabelCompanyName = New System.Windows.Forms.Label()
      Me.TextBoxDescription = New System.Windows.Forms.TextBox()
      Me.PictureBox1 = New System.Windows.Forms.PictureBox()
      Me.TableLayoutPanel.SuspendLayout()
      Me.TableLayoutPanel1.SuspendLayout()
      CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
      Me.SuspendLayout()
      '
      'TableLayoutPanel
      '
      Me.TableLayoutPanel.ColumnCount = 2
      Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
      Me.TableLayoutPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.0!))
      Me.TableLayoutPanel.Controls.Add(Me.TableLayoutPanel1, 0, 5)
      Me.TableLayoutPanel.Controls.Add(Me.LogoPictureBox, 0, 0)
      Me.TableLayoutPanel.Controls.Add(Me.LabelProductName, 1, 0)
      Me.TableLayoutPanel.Controls.Add(Me.LabelVersion, 1, 1)
      Me.TableLayoutPanel.Controls.Add(Me.LabelCopyright, 1, 2)
      Me.TableLayoutPanel.Controls.Add(Me.LabelCompanyName, 1, 3)
      Me.TableLayoutPanel.Controls.Add(Me.TextBoxDescription, 1, 4)
      Me.TableLayoutPanel.Dock = System.Windows.Forms.DockStyle.Fill
      Me.TableLayoutPanel.Location = New System.Drawing.Point(9, 9)
      Me.TableLayoutPanel.Name = "TableLayoutPanel"
      Me.TableLayoutPanel.RowCount = 6
      Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
      Me.TableLayoutPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
      Me.TableLayoutPanel.Size = New System.Drawing.Size(419, 258)
      Me.TableLayoutPanel.TabIndex = 0
      '
      'TableLayoutPanel1
      '
      Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                  Or System.Windows.Forms.AnchorStyles.Left) _
                  Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
      Me.TableLayoutPanel1.ColumnCount = 2
      Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.45454!))
      Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.54546!))
      Me.TableLayoutPanel1.Controls.Add(Me.OKButton, 1, 0)
      Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel1, 0, 0)
      Me.TableLayoutPanel1.Location = New System.Drawing.Point(138, 229)
      Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
      Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
      Me.TableLayoutPanel1.RowCount = 1
      Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
      Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 29.0!))
      Me.TableLayoutPanel1.Size = New System.Drawing.Size(281, 29)
      Me.TableLayoutPanel1.TabIndex = 2
      '
      'OKButton
      '
      Me.OKButton.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
      Me.OKButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.OKButton.Location = New System.Drawing.Point(203, 3)
      Me.OKButton.Name = "OKButton"
      Me.OKButton.Size = New System.Drawing.Size(75, 23)
      Me.OKButton.TabIndex = 1
      Me.OKButton.Text = "&OK"
      '
      'LinkLabel1
      '
      Me.LinkLabel1.Anchor = System.Windows.Forms.AnchorStyles.None
      Me.LinkLabel1.AutoSize = True
      Me.LinkLabel1.Location = New System.Drawing.Point(10, 8)
      Me.LinkLabel1.Name = "LinkLabel1"
      Me.LinkLabel1.Size = New System.Drawing.Size(117, 13)
      Me.LinkLabel1.TabIndex = 2
      Me.LinkLabel1.TabStop = True
      Me.LinkLabel1.Text = "http://www.softwarehouse.example/"
      '
      'LogoPictureBox
      '
      Me.LogoPictureBox.Dock = System.Windows.Forms.DockStyle.Fill
      Me.LogoPictureBox.Image = CType(resources.GetObject("LogoPictureBox.Image"), System.Drawing.Image)
      Me.LogoPictureBox.Location = New System.Drawing.Point(3, 3)
      Me.LogoPictureBox.Name = "LogoPictureBox"
      Me.TableLayoutPanel.SetRowSpan(Me.LogoPictureBox, 6)
      Me.LogoPictureBox.Size = New System.Drawing.Size(132, 252)
      Me.LogoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
      Me.LogoPictureBox.TabIndex = 0
      Me.LogoPictureBox.TabStop = False
      '
      'LabelProductName
      '
      Me.LabelProductName.Dock = System.Windows.Forms.DockStyle.Fill
      Me.LabelProductName.Location = New System.Drawing.Point(144, 0)
      Me.LabelProductName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
      Me.LabelProductName.MaximumSize = New System.Drawing.Size(0, 17)
      Me.LabelProductName.Name = "LabelProductName"
      Me.LabelProductName.Size = New System.Drawing.Size(272, 17)
      Me.LabelProductName.TabIndex = 0
      Me.LabelProductName.Text = "Product Name"
      Me.LabelProductName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'LabelVersion
      '
      Me.LabelVersion.Dock = System.Windows.Forms.DockStyle.Fill
      Me.LabelVersion.Location = New System.Drawing.Point(144, 25)
      Me.LabelVersion.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
      Me.LabelVersion.MaximumSize = New System.Drawing.Size(0, 17)
      Me.LabelVersion.Name = "LabelVersion"
      Me.LabelVersion.Size = New System.Drawing.Size(272, 17)
      Me.LabelVersion.TabIndex = 0
      Me.LabelVersion.Text = "Version"
      Me.LabelVersion.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'LabelCopyright
      '
      Me.LabelCopyright.Dock = System.Windows.Forms.DockStyle.Fill
      Me.LabelCopyright.Location = New System.Drawing.Point(144, 50)
      Me.LabelCopyright.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
      Me.LabelCopyright.MaximumSize = New System.Drawing.Size(0, 17)
      Me.LabelCopyright.Name = "LabelCopyright"
      Me.LabelCopyright.Size = New System.Drawing.Size(272, 17)
      Me.LabelCopyright.TabIndex = 0
      Me.LabelCopyright.Text = "Copyright"
      Me.LabelCopyright.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'LabelCompanyName
      '
      Me.LabelCompanyName.Dock = System.Windows.Forms.DockStyle.Fill
      Me.LabelCompanyName.Location = New System.Drawing.Point(144, 75)
      Me.LabelCompanyName.Margin = New System.Windows.Forms.Padding(6, 0, 3, 0)
      Me.LabelCompanyName.MaximumSize = New System.Drawing.Size(0, 17)
      Me.LabelCompanyName.Name = "LabelCompanyName"
      Me.LabelCompanyName.Size = New System.Drawing.Size(272, 17)
      Me.LabelCompanyName.TabIndex = 0
      Me.LabelCompanyName.Text = "Company Name"
      Me.LabelCompanyName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
      '
      'TextBoxDescription
      '
      Me.TextBoxDescription.Dock = System.Windows.Forms.DockStyle.Fill
      Me.TextBoxDescription.Location = New System.Drawing.Point(144, 103)
      Me.TextBoxDescription.Margin = New System.Windows.Forms.Padding(6, 3, 3, 3)
      Me.TextBoxDescription.Multiline = True
      Me.TextBoxDescription.Name = "TextBoxDescription"
      Me.TextBoxDescription.ReadOnly = True
      Me.TextBoxDescription.ScrollBars = System.Windows.Forms.ScrollBars.Both
      Me.TextBoxDescription.Size = New System.Drawing.Size(272, 123)
      Me.TextBoxDescription.TabIndex = 0
      Me.TextBoxDescription.TabStop = False
      Me.TextBoxDescription.Text = "I'm not responsible for any damage caused by the use of this program." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If you think this program is worth a li" & _
          "ttle bit of money, you can donate some to my PayPal account."
      '
      'PictureBox1
      '
      Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
      Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
      Me.PictureBox1.Location = New System.Drawing.Point(233, 189)
      Me.PictureBox1.Name = "PictureBox1"
      Me.PictureBox1.Size = New System.Drawing.Size(95, 26)
      Me.PictureBox1.TabIndex = 2
      Me.PictureBox1.TabStop = False
      '
      'AboutBox1
      '
      Me.AcceptButton = Me.OKButton
      Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
      Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
      Me.CancelButton = Me.OKButton
      Me.ClientSize = New System.Drawing.Size(437, 276)
      Me.Controls.Add(Me.PictureBox1)
      Me.Controls.Add(Me.TableLayoutPanel)
      Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
      Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
      Me.MaximizeBox = False
      Me.MinimizeBox = False
      Me.Name = "AboutBox1"
      Me.Padding = New System.Windows.Forms.Padding(9)
      Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
      Me.Text = "AboutBox1"
      Me.TopMost = True
      Me.TableLayoutPanel.ResumeLayout(False)
      Me.TableLayoutPanel.PerformLayout()
      Me.TableLayoutPanel1.ResumeLayout(False)
      Me.TableLayoutPanel1.PerformLayout()
      CType(Me.LogoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
      CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
      Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OKButton As System.Windows.Forms.Button
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox

End Class
