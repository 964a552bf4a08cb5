Partial Class MelriVikToolBar
    Inherits AddinExpress.IE.ADXIEToolbar

    Friend WithEvents btnMelriVik As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btnMelriVikOptions As System.Windows.Forms.Button
    Friend WithEvents btnMelriVikProviders As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

    Private components As System.ComponentModel.IContainer
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MelriVikToolBar))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnMelriVik = New System.Windows.Forms.Button
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.btnMelriVikOptions = New System.Windows.Forms.Button
        Me.btnMelriVikProviders = New System.Windows.Forms.Button
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnMelriVik
        '
        Me.btnMelriVik.BackColor = System.Drawing.Color.Transparent
        Me.btnMelriVik.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnMelriVik.FlatAppearance.BorderSize = 0
        Me.btnMelriVik.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnMelriVik.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnMelriVik.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMelriVik.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMelriVik.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMelriVik.ImageIndex = 97
        Me.btnMelriVik.ImageList = Me.ImageList1
        Me.btnMelriVik.Location = New System.Drawing.Point(42, 4)
        Me.btnMelriVik.Name = "btnMelriVik"
        Me.btnMelriVik.Size = New System.Drawing.Size(146, 27)
        Me.btnMelriVik.TabIndex = 0
        Me.btnMelriVik.Text = "        Multi-Provider Search"
        Me.ToolTip1.SetToolTip(Me.btnMelriVik, "Click to Perform a MelriVik Multi-Provider Text Search")
        Me.btnMelriVik.UseVisualStyleBackColor = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "zoom_in.png")
        Me.ImageList1.Images.SetKeyName(1, "zoom_out.png")
        Me.ImageList1.Images.SetKeyName(2, "add.png")
        Me.ImageList1.Images.SetKeyName(3, "arrow_down_green.png")
        Me.ImageList1.Images.SetKeyName(4, "arrow_left_green.png")
        Me.ImageList1.Images.SetKeyName(5, "arrow_right_green.png")
        Me.ImageList1.Images.SetKeyName(6, "arrow_up_green.png")
        Me.ImageList1.Images.SetKeyName(7, "check2.png")
        Me.ImageList1.Images.SetKeyName(8, "check.png")
        Me.ImageList1.Images.SetKeyName(9, "document_check.png")
        Me.ImageList1.Images.SetKeyName(10, "document_find.png")
        Me.ImageList1.Images.SetKeyName(11, "document_new.png")
        Me.ImageList1.Images.SetKeyName(12, "document_view.png")
        Me.ImageList1.Images.SetKeyName(13, "document_zoom_in.png")
        Me.ImageList1.Images.SetKeyName(14, "document_zoom_out.png")
        Me.ImageList1.Images.SetKeyName(15, "documents_preferences.png")
        Me.ImageList1.Images.SetKeyName(16, "door2.png")
        Me.ImageList1.Images.SetKeyName(17, "door.png")
        Me.ImageList1.Images.SetKeyName(18, "find.png")
        Me.ImageList1.Images.SetKeyName(19, "find_selection.png")
        Me.ImageList1.Images.SetKeyName(20, "folder_ok.png")
        Me.ImageList1.Images.SetKeyName(21, "lightbulb.png")
        Me.ImageList1.Images.SetKeyName(22, "lightbulb_on.png")
        Me.ImageList1.Images.SetKeyName(23, "magic-wand2.png")
        Me.ImageList1.Images.SetKeyName(24, "magic-wand.png")
        Me.ImageList1.Images.SetKeyName(25, "media_play_green.png")
        Me.ImageList1.Images.SetKeyName(26, "nav_plain_green.png")
        Me.ImageList1.Images.SetKeyName(27, "earth_find.png")
        Me.ImageList1.Images.SetKeyName(28, "earth_view.png")
        Me.ImageList1.Images.SetKeyName(29, "handshake.png")
        Me.ImageList1.Images.SetKeyName(30, "businessman_preferences.png")
        Me.ImageList1.Images.SetKeyName(31, "shoppingcart_full.png")
        Me.ImageList1.Images.SetKeyName(32, "businessman.png")
        Me.ImageList1.Images.SetKeyName(33, "creditcards.png")
        Me.ImageList1.Images.SetKeyName(34, "music.png")
        Me.ImageList1.Images.SetKeyName(35, "server_client.png")
        Me.ImageList1.Images.SetKeyName(36, "earth_find.png")
        Me.ImageList1.Images.SetKeyName(37, "earth_music.png")
        Me.ImageList1.Images.SetKeyName(38, "key1.png")
        Me.ImageList1.Images.SetKeyName(39, "key2.png")
        Me.ImageList1.Images.SetKeyName(40, "mail2.png")
        Me.ImageList1.Images.SetKeyName(41, "wrench.png")
        Me.ImageList1.Images.SetKeyName(42, "book_green.png")
        Me.ImageList1.Images.SetKeyName(43, "books.png")
        Me.ImageList1.Images.SetKeyName(44, "box_software.png")
        Me.ImageList1.Images.SetKeyName(45, "brush3.png")
        Me.ImageList1.Images.SetKeyName(46, "camera2.png")
        Me.ImageList1.Images.SetKeyName(47, "camera.png")
        Me.ImageList1.Images.SetKeyName(48, "car_compact_orange.png")
        Me.ImageList1.Images.SetKeyName(49, "car_sedan_blue.png")
        Me.ImageList1.Images.SetKeyName(50, "car_sedan_green.png")
        Me.ImageList1.Images.SetKeyName(51, "cd.png")
        Me.ImageList1.Images.SetKeyName(52, "convertible_blue.png")
        Me.ImageList1.Images.SetKeyName(53, "convertible_green.png")
        Me.ImageList1.Images.SetKeyName(54, "convertible_grey.png")
        Me.ImageList1.Images.SetKeyName(55, "cpu.png")
        Me.ImageList1.Images.SetKeyName(56, "cubes.png")
        Me.ImageList1.Images.SetKeyName(57, "drink_blue.png")
        Me.ImageList1.Images.SetKeyName(58, "drink_yellow.png")
        Me.ImageList1.Images.SetKeyName(59, "eyeglasses.png")
        Me.ImageList1.Images.SetKeyName(60, "factory.png")
        Me.ImageList1.Images.SetKeyName(61, "film.png")
        Me.ImageList1.Images.SetKeyName(62, "hammer2.png")
        Me.ImageList1.Images.SetKeyName(63, "hammer.png")
        Me.ImageList1.Images.SetKeyName(64, "headphones.png")
        Me.ImageList1.Images.SetKeyName(65, "headset.png")
        Me.ImageList1.Images.SetKeyName(66, "helicopter.png")
        Me.ImageList1.Images.SetKeyName(67, "joystick.png")
        Me.ImageList1.Images.SetKeyName(68, "laptop2.png")
        Me.ImageList1.Images.SetKeyName(69, "laptop.png")
        Me.ImageList1.Images.SetKeyName(70, "loudspeaker2.png")
        Me.ImageList1.Images.SetKeyName(71, "masks.png")
        Me.ImageList1.Images.SetKeyName(72, "microphone2.png")
        Me.ImageList1.Images.SetKeyName(73, "monitor2.png")
        Me.ImageList1.Images.SetKeyName(74, "movie.png")
        Me.ImageList1.Images.SetKeyName(75, "pda2.png")
        Me.ImageList1.Images.SetKeyName(76, "plasma-tv.png")
        Me.ImageList1.Images.SetKeyName(77, "radio.png")
        Me.ImageList1.Images.SetKeyName(78, "user1.png")
        Me.ImageList1.Images.SetKeyName(79, "user1_mobilephone.png")
        Me.ImageList1.Images.SetKeyName(80, "user1_monitor.png")
        Me.ImageList1.Images.SetKeyName(81, "user_headphones.png")
        Me.ImageList1.Images.SetKeyName(82, "videocamera.png")
        Me.ImageList1.Images.SetKeyName(83, "workplace2.png")
        Me.ImageList1.Images.SetKeyName(84, "workstation1.png")
        Me.ImageList1.Images.SetKeyName(85, "package.png")
        Me.ImageList1.Images.SetKeyName(86, "colors.png")
        Me.ImageList1.Images.SetKeyName(87, "dude3.png")
        Me.ImageList1.Images.SetKeyName(88, "hat_green.png")
        Me.ImageList1.Images.SetKeyName(89, "hat_white.png")
        Me.ImageList1.Images.SetKeyName(90, "house.png")
        Me.ImageList1.Images.SetKeyName(91, "houses.png")
        Me.ImageList1.Images.SetKeyName(92, "nurse2.png")
        Me.ImageList1.Images.SetKeyName(93, "businessman_find.png")
        Me.ImageList1.Images.SetKeyName(94, "businessman_preferences.png")
        Me.ImageList1.Images.SetKeyName(95, "view.png")
        Me.ImageList1.Images.SetKeyName(96, "earth_view.png")
        Me.ImageList1.Images.SetKeyName(97, "Query.png")
        Me.ImageList1.Images.SetKeyName(98, "User.png")
        Me.ImageList1.Images.SetKeyName(99, "Key.png")
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = Global.MelriVik.My.Resources.Resources.MelriVikTiny2
        Me.PictureBox1.Location = New System.Drawing.Point(-14, -10)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(54, 51)
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PictureBox1, "For Hints & Tips, Visit our Web Site @ www.search-toolbar.example")
        '
        'btnMelriVikOptions
        '
        Me.btnMelriVikOptions.BackColor = System.Drawing.Color.Transparent
        Me.btnMelriVikOptions.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnMelriVikOptions.FlatAppearance.BorderSize = 0
        Me.btnMelriVikOptions.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnMelriVikOptions.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnMelriVikOptions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMelriVikOptions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMelriVikOptions.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMelriVikOptions.ImageIndex = 98
        Me.btnMelriVikOptions.ImageList = Me.ImageList1
        Me.btnMelriVikOptions.Location = New System.Drawing.Point(327, 4)
        Me.btnMelriVikOptions.Name = "btnMelriVikOptions"
        Me.btnMelriVikOptions.Size = New System.Drawing.Size(104, 27)
        Me.btnMelriVikOptions.TabIndex = 2
        Me.btnMelriVikOptions.Text = "        User Options"
        Me.ToolTip1.SetToolTip(Me.btnMelriVikOptions, "Click to Manage MelriVik User Options")
        Me.btnMelriVikOptions.UseVisualStyleBackColor = False
        '
        'btnMelriVikProviders
        '
        Me.btnMelriVikProviders.BackColor = System.Drawing.Color.Transparent
        Me.btnMelriVikProviders.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.btnMelriVikProviders.FlatAppearance.BorderSize = 0
        Me.btnMelriVikProviders.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Transparent
        Me.btnMelriVikProviders.FlatAppearance.MouseOverBackColor = System.Drawing.Color.Transparent
        Me.btnMelriVikProviders.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnMelriVikProviders.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMelriVikProviders.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMelriVikProviders.ImageIndex = 99
        Me.btnMelriVikProviders.ImageList = Me.ImageList1
        Me.btnMelriVikProviders.Location = New System.Drawing.Point(192, 4)
        Me.btnMelriVikProviders.Name = "btnMelriVikProviders"
        Me.btnMelriVikProviders.Size = New System.Drawing.Size(131, 27)
        Me.btnMelriVikProviders.TabIndex = 3
        Me.btnMelriVikProviders.Text = "       Manage Providers"
        Me.ToolTip1.SetToolTip(Me.btnMelriVikProviders, "Click to Manage MelriVik Search Providers")
        Me.btnMelriVikProviders.UseVisualStyleBackColor = False
        '
        'MelriVikToolBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.Controls.Add(Me.btnMelriVikProviders)
        Me.Controls.Add(Me.btnMelriVikOptions)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.btnMelriVik)
        Me.Name = "MelriVikToolBar"
        Me.Size = New System.Drawing.Size(437, 33)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
