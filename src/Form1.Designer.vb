<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Txt_Wildcard = New System.Windows.Forms.TextBox
        Me.Btn_Search = New System.Windows.Forms.Button
        Me.Lb_Results = New System.Windows.Forms.ListBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Cb_Wordlist = New System.Windows.Forms.ComboBox
        Me.Ss_Status = New System.Windows.Forms.StatusStrip
        Me.Tssl_1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.UsageGuideMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuStrip1.SuspendLayout()
        Me.Ss_Status.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 40)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(71, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Search &Term:"
        '
        'Txt_Wildcard
        '
        Me.Txt_Wildcard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Txt_Wildcard.Location = New System.Drawing.Point(87, 37)
        Me.Txt_Wildcard.Name = "Txt_Wildcard"
        Me.Txt_Wildcard.Size = New System.Drawing.Size(119, 21)
        Me.Txt_Wildcard.TabIndex = 1
        '
        'Btn_Search
        '
        Me.Btn_Search.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_Search.Location = New System.Drawing.Point(212, 37)
        Me.Btn_Search.Name = "Btn_Search"
        Me.Btn_Search.Size = New System.Drawing.Size(53, 23)
        Me.Btn_Search.TabIndex = 2
        Me.Btn_Search.Text = "&Search"
        Me.Btn_Search.UseVisualStyleBackColor = True
        '
        'Lb_Results
        '
        Me.Lb_Results.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lb_Results.FormattingEnabled = True
        Me.Lb_Results.IntegralHeight = False
        Me.Lb_Results.Location = New System.Drawing.Point(12, 66)
        Me.Lb_Results.Name = "Lb_Results"
        Me.Lb_Results.Size = New System.Drawing.Size(351, 386)
        Me.Lb_Results.TabIndex = 3
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(375, 24)
        Me.MenuStrip1.TabIndex = 4
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(35, 20)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'Cb_Wordlist
        '
        Me.Cb_Wordlist.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Cb_Wordlist.FormattingEnabled = True
        Me.Cb_Wordlist.Items.AddRange(New Object() {"SOWPODS", "TWL06"})
        Me.Cb_Wordlist.Location = New System.Drawing.Point(271, 39)
        Me.Cb_Wordlist.Name = "Cb_Wordlist"
        Me.Cb_Wordlist.Size = New System.Drawing.Size(91, 21)
        Me.Cb_Wordlist.TabIndex = 5
        '
        'Ss_Status
        '
        Me.Ss_Status.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tssl_1})
        Me.Ss_Status.Location = New System.Drawing.Point(0, 464)
        Me.Ss_Status.Name = "Ss_Status"
        Me.Ss_Status.Size = New System.Drawing.Size(375, 22)
        Me.Ss_Status.TabIndex = 6
        '
        'Tssl_1
        '
        Me.Tssl_1.Name = "Tssl_1"
        Me.Tssl_1.Size = New System.Drawing.Size(38, 17)
        Me.Tssl_1.Text = "Ready"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UsageGuideMenuItem, Me.ToolStripSeparator1, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(40, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'UsageGuideMenuItem
        '
        Me.UsageGuideMenuItem.Name = "UsageGuideMenuItem"
        Me.UsageGuideMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.UsageGuideMenuItem.Text = "&Usage Guide"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(149, 6)
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(375, 486)
        Me.Controls.Add(Me.Ss_Status)
        Me.Controls.Add(Me.Cb_Wordlist)
        Me.Controls.Add(Me.Lb_Results)
        Me.Controls.Add(Me.Btn_Search)
        Me.Controls.Add(Me.Txt_Wildcard)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.Text = "Fabrikam Word Checker"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Ss_Status.ResumeLayout(False)
        Me.Ss_Status.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Txt_Wildcard As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Search As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Public WithEvents Lb_Results As System.Windows.Forms.ListBox
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Cb_Wordlist As System.Windows.Forms.ComboBox
    Friend WithEvents Ss_Status As System.Windows.Forms.StatusStrip
    Friend WithEvents Tssl_1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UsageGuideMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator

End Class
