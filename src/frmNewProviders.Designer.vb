<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewProviders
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewProviders))
        Me.btnOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.rtxProviders = New System.Windows.Forms.RichTextBox
        Me.imgMelriVik = New System.Windows.Forms.PictureBox
        Me.lblTip = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        CType(Me.imgMelriVik, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOK.Location = New System.Drawing.Point(311, 207)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(44, 26)
        Me.btnOK.TabIndex = 12
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rtxProviders)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(7, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(351, 173)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "The Following MelriVik Search Providers have been added"
        '
        'rtxProviders
        '
        Me.rtxProviders.BackColor = System.Drawing.Color.White
        Me.rtxProviders.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.rtxProviders.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxProviders.ForeColor = System.Drawing.Color.Black
        Me.rtxProviders.Location = New System.Drawing.Point(8, 25)
        Me.rtxProviders.Name = "rtxProviders"
        Me.rtxProviders.ReadOnly = True
        Me.rtxProviders.Size = New System.Drawing.Size(334, 140)
        Me.rtxProviders.TabIndex = 1
        Me.rtxProviders.Text = ""
        '
        'imgMelriVik
        '
        Me.imgMelriVik.Image = CType(resources.GetObject("imgMelriVik.Image"), System.Drawing.Image)
        Me.imgMelriVik.InitialImage = CType(resources.GetObject("imgMelriVik.InitialImage"), System.Drawing.Image)
        Me.imgMelriVik.Location = New System.Drawing.Point(-18, 176)
        Me.imgMelriVik.Name = "imgMelriVik"
        Me.imgMelriVik.Size = New System.Drawing.Size(97, 84)
        Me.imgMelriVik.TabIndex = 15
        Me.imgMelriVik.TabStop = False
        '
        'lblTip
        '
        Me.lblTip.AutoSize = True
        Me.lblTip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTip.Location = New System.Drawing.Point(79, 197)
        Me.lblTip.Name = "lblTip"
        Me.lblTip.Size = New System.Drawing.Size(200, 42)
        Me.lblTip.TabIndex = 16
        Me.lblTip.Text = "To select new search providers, please" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "click the ""Manage Prov" & _
            "iders"" Toolbar" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "button."
        '
        'frmNewProviders
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(365, 251)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.lblTip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.imgMelriVik)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewProviders"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " NEW MelriVik Search Providers have been added !"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.imgMelriVik, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rtxProviders As System.Windows.Forms.RichTextBox
    Friend WithEvents imgMelriVik As System.Windows.Forms.PictureBox
    Friend WithEvents lblTip As System.Windows.Forms.Label
End Class
