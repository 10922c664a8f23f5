<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class nx_create_pdf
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

    Friend WithEvents btn_exit As System.Windows.Forms.Button
    Friend WithEvents btn_clear As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(nx_create_pdf))
        Me.btn_exit = New System.Windows.Forms.Button
        Me.btn_clear = New System.Windows.Forms.Button
        Me.dlg_dir = New System.Windows.Forms.FolderBrowserDialog
        Me.btn_start = New System.Windows.Forms.Button
        Me.lst_log = New System.Windows.Forms.ListBox
        Me.num_scale = New System.Windows.Forms.NumericUpDown
        Me.cmb_res = New System.Windows.Forms.ComboBox
        Me.lbl_scale = New System.Windows.Forms.Label
        Me.lbl_res = New System.Windows.Forms.Label
        Me.btn_about = New System.Windows.Forms.Button
        Me.lbl_welcome = New System.Windows.Forms.Label
        CType(Me.num_scale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_exit
        '
        Me.btn_exit.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_exit.Location = New System.Drawing.Point(404, 323)
        Me.btn_exit.Name = "btn_exit"
        Me.btn_exit.Size = New System.Drawing.Size(60, 23)
        Me.btn_exit.TabIndex = 0
        Me.btn_exit.Text = "Exit"
        Me.btn_exit.UseVisualStyleBackColor = True
        '
        'btn_clear
        '
        Me.btn_clear.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_clear.Location = New System.Drawing.Point(327, 323)
        Me.btn_clear.Name = "btn_clear"
        Me.btn_clear.Size = New System.Drawing.Size(60, 23)
        Me.btn_clear.TabIndex = 10
        Me.btn_clear.Text = "Clear"
        Me.btn_clear.UseVisualStyleBackColor = True
        '
        'btn_start
        '
        Me.btn_start.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_start.Location = New System.Drawing.Point(8, 323)
        Me.btn_start.Name = "btn_start"
        Me.btn_start.Size = New System.Drawing.Size(92, 23)
        Me.btn_start.TabIndex = 11
        Me.btn_start.Text = "Select Directory"
        Me.btn_start.UseVisualStyleBackColor = True
        '
        'lst_log
        '
        Me.lst_log.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lst_log.FormattingEnabled = True
        Me.lst_log.Location = New System.Drawing.Point(8, 8)
        Me.lst_log.Name = "lst_log"
        Me.lst_log.Size = New System.Drawing.Size(456, 303)
        Me.lst_log.TabIndex = 12
        '
        'num_scale
        '
        Me.num_scale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.num_scale.DecimalPlaces = 2
        Me.num_scale.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.num_scale.Location = New System.Drawing.Point(164, 324)
        Me.num_scale.Minimum = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.num_scale.Name = "num_scale"
        Me.num_scale.Size = New System.Drawing.Size(73, 20)
        Me.num_scale.TabIndex = 13
        Me.num_scale.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cmb_res
        '
        Me.cmb_res.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmb_res.FormattingEnabled = True
        Me.cmb_res.Items.AddRange(New Object() {"Draft", "Low", "Medium", "High"})
        Me.cmb_res.Location = New System.Drawing.Point(190, 274)
        Me.cmb_res.Name = "cmb_res"
        Me.cmb_res.Size = New System.Drawing.Size(73, 21)
        Me.cmb_res.TabIndex = 14
        Me.cmb_res.Text = "Draft"
        Me.cmb_res.Visible = False
        '
        'lbl_scale
        '
        Me.lbl_scale.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_scale.AutoSize = True
        Me.lbl_scale.Location = New System.Drawing.Point(115, 328)
        Me.lbl_scale.Name = "lbl_scale"
        Me.lbl_scale.Size = New System.Drawing.Size(34, 13)
        Me.lbl_scale.TabIndex = 15
        Me.lbl_scale.Text = "Scale"
        '
        'lbl_res
        '
        Me.lbl_res.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbl_res.AutoSize = True
        Me.lbl_res.Location = New System.Drawing.Point(127, 277)
        Me.lbl_res.Name = "lbl_res"
        Me.lbl_res.Size = New System.Drawing.Size(57, 13)
        Me.lbl_res.TabIndex = 15
        Me.lbl_res.Text = "Resolution"
        Me.lbl_res.Visible = False
        '
        'btn_about
        '
        Me.btn_about.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_about.Location = New System.Drawing.Point(252, 323)
        Me.btn_about.Name = "btn_about"
        Me.btn_about.Size = New System.Drawing.Size(60, 23)
        Me.btn_about.TabIndex = 10
        Me.btn_about.Text = "About"
        Me.btn_about.UseVisualStyleBackColor = True
        '
        'lbl_welcome
        '
        Me.lbl_welcome.AutoSize = True
        Me.lbl_welcome.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.lbl_welcome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_welcome.Location = New System.Drawing.Point(71, 117)
        Me.lbl_welcome.Name = "lbl_welcome"
        Me.lbl_welcome.Size = New System.Drawing.Size(328, 75)
        Me.lbl_welcome.TabIndex = 16
        Me.lbl_welcome.Text = resources.GetString("lbl_welcome.Text")
        Me.lbl_welcome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'nx_create_pdf
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(471, 355)
        Me.Controls.Add(Me.lbl_welcome)
        Me.Controls.Add(Me.lbl_res)
        Me.Controls.Add(Me.lbl_scale)
        Me.Controls.Add(Me.cmb_res)
        Me.Controls.Add(Me.num_scale)
        Me.Controls.Add(Me.lst_log)
        Me.Controls.Add(Me.btn_start)
        Me.Controls.Add(Me.btn_about)
        Me.Controls.Add(Me.btn_clear)
        Me.Controls.Add(Me.btn_exit)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "nx_create_pdf"
        Me.Text = "  Create PDF from all Sheets of the Parts in Directory"
        Me.TopMost = True
        CType(Me.num_scale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents dlg_dir As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents btn_start As System.Windows.Forms.Button
    Friend WithEvents lst_log As System.Windows.Forms.ListBox
    Friend WithEvents num_scale As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmb_res As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_scale As System.Windows.Forms.Label
    Friend WithEvents lbl_res As System.Windows.Forms.Label
    Friend WithEvents btn_about As System.Windows.Forms.Button
    Friend WithEvents lbl_welcome As System.Windows.Forms.Label

End Class
