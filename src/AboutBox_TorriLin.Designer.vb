<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox_TorriLin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutBox_TorriLin))
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Label_Title = New System.Windows.Forms.Label()
        Me.Label_version = New System.Windows.Forms.Label()
        Me.Label_Author = New System.Windows.Forms.Label()
        Me.LinkLabel_Site = New System.Windows.Forms.LinkLabel()
        Me.Label_copyright = New System.Windows.Forms.Label()
        Me.RichTextBox_Descr = New System.Windows.Forms.RichTextBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.PictureBox_Logo = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Info = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.PictureBox_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button_OK.Location = New System.Drawing.Point(494, 150)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(95, 28)
        Me.Button_OK.TabIndex = 0
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Label_Title
        '
        Me.Label_Title.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label_Title.AutoSize = True
        Me.Label_Title.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label_Title.Location = New System.Drawing.Point(193, 15)
        Me.Label_Title.Name = "Label_Title"
        Me.Label_Title.Size = New System.Drawing.Size(193, 29)
        Me.Label_Title.TabIndex = 1
        Me.Label_Title.Text = "Application Title"
        '
        'Label_version
        '
        Me.Label_version.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_version.AutoSize = True
        Me.Label_version.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.Label_version.Location = New System.Drawing.Point(193, 74)
        Me.Label_version.Name = "Label_version"
        Me.Label_version.Size = New System.Drawing.Size(132, 20)
        Me.Label_version.TabIndex = 2
        Me.Label_version.Text = "Version: X.X.X.X"
        '
        'Label_Author
        '
        Me.Label_Author.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_Author.AutoSize = True
        Me.Label_Author.Location = New System.Drawing.Point(193, 105)
        Me.Label_Author.Name = "Label_Author"
        Me.Label_Author.Size = New System.Drawing.Size(121, 17)
        Me.Label_Author.TabIndex = 3
        Me.Label_Author.Text = "Created by: xxxxxx"
        '
        'LinkLabel_Site
        '
        Me.LinkLabel_Site.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LinkLabel_Site.AutoSize = True
        Me.LinkLabel_Site.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(161, Byte))
        Me.LinkLabel_Site.Location = New System.Drawing.Point(193, 166)
        Me.LinkLabel_Site.Name = "LinkLabel_Site"
        Me.LinkLabel_Site.Size = New System.Drawing.Size(110, 17)
        Me.LinkLabel_Site.TabIndex = 4
        Me.LinkLabel_Site.TabStop = True
        Me.LinkLabel_Site.Text = "Visit our website"
        '
        'Label_copyright
        '
        Me.Label_copyright.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.Label_copyright.AutoSize = True
        Me.Label_copyright.Location = New System.Drawing.Point(193, 135)
        Me.Label_copyright.Name = "Label_copyright"
        Me.Label_copyright.Size = New System.Drawing.Size(166, 17)
        Me.Label_copyright.TabIndex = 5
        Me.Label_copyright.Text = "Copyright (c) 201X xxxxxx"
        '
        'RichTextBox_Descr
        '
        Me.RichTextBox_Descr.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_Descr.BackColor = System.Drawing.SystemColors.Control
        Me.TableLayoutPanel2.SetColumnSpan(Me.RichTextBox_Descr, 2)
        Me.RichTextBox_Descr.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.RichTextBox_Descr.Location = New System.Drawing.Point(3, 3)
        Me.RichTextBox_Descr.Name = "RichTextBox_Descr"
        Me.RichTextBox_Descr.ReadOnly = True
        Me.RichTextBox_Descr.Size = New System.Drawing.Size(586, 134)
        Me.RichTextBox_Descr.TabIndex = 7
        Me.RichTextBox_Descr.Text = ""
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 32.1489!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 67.8511!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Title, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_version, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.PictureBox_Logo, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_Author, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.LinkLabel_Site, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Label_copyright, 1, 4)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 6
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 63.7931!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 36.2069!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(592, 190)
        Me.TableLayoutPanel1.TabIndex = 8
        '
        'PictureBox_Logo
        '
        Me.PictureBox_Logo.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox_Logo.Location = New System.Drawing.Point(10, 3)
        Me.PictureBox_Logo.Name = "PictureBox_Logo"
        Me.TableLayoutPanel1.SetRowSpan(Me.PictureBox_Logo, 6)
        Me.PictureBox_Logo.Size = New System.Drawing.Size(169, 169)
        Me.PictureBox_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox_Logo.TabIndex = 6
        Me.PictureBox_Logo.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 81.55669!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 18.44332!))
        Me.TableLayoutPanel2.Controls.Add(Me.RichTextBox_Descr, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Button_Info, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Button_OK, 1, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 74.24242!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.75758!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(592, 189)
        Me.TableLayoutPanel2.TabIndex = 9
        '
        'Button_Info
        '
        Me.Button_Info.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Button_Info.Location = New System.Drawing.Point(384, 150)
        Me.Button_Info.Name = "Button_Info"
        Me.Button_Info.Size = New System.Drawing.Size(95, 28)
        Me.Button_Info.TabIndex = 10
        Me.Button_Info.Text = "History"
        Me.Button_Info.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.White
        Me.SplitContainer1.Panel1.Controls.Add(Me.TableLayoutPanel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TableLayoutPanel2)
        Me.SplitContainer1.Size = New System.Drawing.Size(592, 383)
        Me.SplitContainer1.SplitterDistance = 190
        Me.SplitContainer1.TabIndex = 10
        '
        'AboutBox_TorriLin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(592, 383)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(510, 310)
        Me.Name = "AboutBox_TorriLin"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "AboutBox_TorriLin"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.PictureBox_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Label_Title As System.Windows.Forms.Label
    Friend WithEvents Label_version As System.Windows.Forms.Label
    Friend WithEvents Label_Author As System.Windows.Forms.Label
    Friend WithEvents LinkLabel_Site As System.Windows.Forms.LinkLabel
    Friend WithEvents Label_copyright As System.Windows.Forms.Label
    Friend WithEvents PictureBox_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents RichTextBox_Descr As System.Windows.Forms.RichTextBox
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Info As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer

End Class
