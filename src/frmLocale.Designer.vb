<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLocale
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLocale))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rbtnUS = New System.Windows.Forms.RadioButton
        Me.rbtnUK = New System.Windows.Forms.RadioButton
        Me.btnLocaleNext = New System.Windows.Forms.Button
        Me.lblLocale = New System.Windows.Forms.Label
        Me.lblMelriVik = New System.Windows.Forms.Label
        Me.imgMelriVik = New System.Windows.Forms.PictureBox
        Me.GroupBox1.SuspendLayout()
        CType(Me.imgMelriVik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtnUS)
        Me.GroupBox1.Controls.Add(Me.rbtnUK)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(9, 95)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(378, 160)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Available Locales"
        '
        'rbtnUS
        '
        Me.rbtnUS.AutoSize = True
        Me.rbtnUS.Checked = True
        Me.rbtnUS.Image = CType(resources.GetObject("rbtnUS.Image"), System.Drawing.Image)
        Me.rbtnUS.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbtnUS.Location = New System.Drawing.Point(26, 27)
        Me.rbtnUS.Name = "rbtnUS"
        Me.rbtnUS.Size = New System.Drawing.Size(150, 48)
        Me.rbtnUS.TabIndex = 1
        Me.rbtnUS.TabStop = True
        Me.rbtnUS.Text = " United States"
        Me.rbtnUS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnUS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rbtnUS.UseVisualStyleBackColor = True
        '
        'rbtnUK
        '
        Me.rbtnUK.AutoSize = True
        Me.rbtnUK.Image = CType(resources.GetObject("rbtnUK.Image"), System.Drawing.Image)
        Me.rbtnUK.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.rbtnUK.Location = New System.Drawing.Point(26, 85)
        Me.rbtnUK.Name = "rbtnUK"
        Me.rbtnUK.Size = New System.Drawing.Size(165, 48)
        Me.rbtnUK.TabIndex = 0
        Me.rbtnUK.Text = " United Kingdom"
        Me.rbtnUK.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.rbtnUK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.rbtnUK.UseVisualStyleBackColor = True
        '
        'btnLocaleNext
        '
        Me.btnLocaleNext.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnLocaleNext.Location = New System.Drawing.Point(327, 263)
        Me.btnLocaleNext.Name = "btnLocaleNext"
        Me.btnLocaleNext.Size = New System.Drawing.Size(57, 23)
        Me.btnLocaleNext.TabIndex = 1
        Me.btnLocaleNext.Text = "Next >"
        Me.btnLocaleNext.UseVisualStyleBackColor = True
        '
        'lblLocale
        '
        Me.lblLocale.AutoSize = True
        Me.lblLocale.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLocale.Location = New System.Drawing.Point(7, 56)
        Me.lblLocale.Name = "lblLocale"
        Me.lblLocale.Size = New System.Drawing.Size(362, 28)
        Me.lblLocale.TabIndex = 2
        Me.lblLocale.Text = "To ensure that MelriVik selects search providers that are relevant to your" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "l" & _
            "ocale. Please select your locale from the options provided below."
        '
        'lblMelriVik
        '
        Me.lblMelriVik.AutoSize = True
        Me.lblMelriVik.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMelriVik.Location = New System.Drawing.Point(67, 21)
        Me.lblMelriVik.Name = "lblMelriVik"
        Me.lblMelriVik.Size = New System.Drawing.Size(206, 19)
        Me.lblMelriVik.TabIndex = 13
        Me.lblMelriVik.Text = "Please Select Your Locale"
        '
        'imgMelriVik
        '
        Me.imgMelriVik.Image = CType(resources.GetObject("imgMelriVik.Image"), System.Drawing.Image)
        Me.imgMelriVik.InitialImage = CType(resources.GetObject("imgMelriVik.InitialImage"), System.Drawing.Image)
        Me.imgMelriVik.Location = New System.Drawing.Point(-14, -8)
        Me.imgMelriVik.Name = "imgMelriVik"
        Me.imgMelriVik.Size = New System.Drawing.Size(92, 73)
        Me.imgMelriVik.TabIndex = 12
        Me.imgMelriVik.TabStop = False
        '
        'frmLocale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(396, 292)
        Me.Controls.Add(Me.lblMelriVik)
        Me.Controls.Add(Me.lblLocale)
        Me.Controls.Add(Me.btnLocaleNext)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.imgMelriVik)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLocale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " MelriVik"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.imgMelriVik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnLocaleNext As System.Windows.Forms.Button
    Friend WithEvents lblLocale As System.Windows.Forms.Label
    Friend WithEvents rbtnUK As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnUS As System.Windows.Forms.RadioButton
    Friend WithEvents lblMelriVik As System.Windows.Forms.Label
    Friend WithEvents imgMelriVik As System.Windows.Forms.PictureBox
End Class
