<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMultiSearch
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMultiSearch))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.tabMelriVikAdv = New System.Windows.Forms.TabControl
        Me.tabMultiSearch = New System.Windows.Forms.TabPage
        Me.lblURL = New System.Windows.Forms.Label
        Me.grpOptions = New System.Windows.Forms.GroupBox
        Me.btnProviderDown = New System.Windows.Forms.Button
        Me.btnProviderUP = New System.Windows.Forms.Button
        Me.lstvProviders = New System.Windows.Forms.ListView
        Me.colProviders = New System.Windows.Forms.ColumnHeader
        Me.imgRetrieveIT = New System.Windows.Forms.ImageList(Me.components)
        Me.lblSearchProviders = New System.Windows.Forms.Label
        Me.txbSearchWord = New System.Windows.Forms.TextBox
        Me.lblSearchWord = New System.Windows.Forms.Label
        Me.btnMelriVikSearch = New System.Windows.Forms.Button
        Me.tabManageProviders = New System.Windows.Forms.TabPage
        Me.chkAllProviders = New System.Windows.Forms.CheckBox
        Me.lblAvProviders = New System.Windows.Forms.Label
        Me.dgrdProviders = New System.Windows.Forms.DataGridView
        Me.tabMelriVikOptions = New System.Windows.Forms.TabPage
        Me.gbMelriVikOptions = New System.Windows.Forms.GroupBox
        Me.cmbTopProviders = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lnkSupport = New System.Windows.Forms.LinkLabel
        Me.chkToolTip = New System.Windows.Forms.CheckBox
        Me.chkAutoCloseForm = New System.Windows.Forms.CheckBox
        Me.chkPromptNewProviders = New System.Windows.Forms.CheckBox
        Me.lblTopXProviders2 = New System.Windows.Forms.Label
        Me.lblTopXProviders1 = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.ttMelriVik = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnClose = New System.Windows.Forms.Button
        Me.imgMelriVik = New System.Windows.Forms.PictureBox
        Me.lblMelriVik = New System.Windows.Forms.Label
        Me.rtxReqProvider = New System.Windows.Forms.RichTextBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.tabMelriVikAdv.SuspendLayout()
        Me.tabMultiSearch.SuspendLayout()
        Me.grpOptions.SuspendLayout()
        Me.tabManageProviders.SuspendLayout()
        CType(Me.dgrdProviders, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabMelriVikOptions.SuspendLayout()
        Me.gbMelriVikOptions.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgMelriVik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tabMelriVikAdv
        '
        Me.tabMelriVikAdv.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tabMelriVikAdv.Controls.Add(Me.tabMultiSearch)
        Me.tabMelriVikAdv.Controls.Add(Me.tabManageProviders)
        Me.tabMelriVikAdv.Controls.Add(Me.tabMelriVikOptions)
        Me.tabMelriVikAdv.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMelriVikAdv.ImageList = Me.ImageList1
        Me.tabMelriVikAdv.Location = New System.Drawing.Point(12, 59)
        Me.tabMelriVikAdv.Name = "tabMelriVikAdv"
        Me.tabMelriVikAdv.SelectedIndex = 0
        Me.tabMelriVikAdv.Size = New System.Drawing.Size(457, 369)
        Me.tabMelriVikAdv.TabIndex = 3
        '
        'tabMultiSearch
        '
        Me.tabMultiSearch.Controls.Add(Me.lblURL)
        Me.tabMultiSearch.Controls.Add(Me.grpOptions)
        Me.tabMultiSearch.Controls.Add(Me.lstvProviders)
        Me.tabMultiSearch.Controls.Add(Me.lblSearchProviders)
        Me.tabMultiSearch.Controls.Add(Me.txbSearchWord)
        Me.tabMultiSearch.Controls.Add(Me.lblSearchWord)
        Me.tabMultiSearch.Controls.Add(Me.btnMelriVikSearch)
        Me.tabMultiSearch.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabMultiSearch.ImageIndex = 97
        Me.tabMultiSearch.Location = New System.Drawing.Point(4, 29)
        Me.tabMultiSearch.Name = "tabMultiSearch"
        Me.tabMultiSearch.Size = New System.Drawing.Size(449, 336)
        Me.tabMultiSearch.TabIndex = 2
        Me.tabMultiSearch.Text = "Multi-Provider Search"
        Me.tabMultiSearch.UseVisualStyleBackColor = True
        '
        'lblURL
        '
        Me.lblURL.AutoSize = True
        Me.lblURL.Location = New System.Drawing.Point(187, 299)
        Me.lblURL.Name = "lblURL"
        Me.lblURL.Size = New System.Drawing.Size(0, 14)
        Me.lblURL.TabIndex = 24
        Me.lblURL.Visible = False
        '
        'grpOptions
        '
        Me.grpOptions.Controls.Add(Me.btnProviderDown)
        Me.grpOptions.Controls.Add(Me.btnProviderUP)
        Me.grpOptions.Location = New System.Drawing.Point(359, 58)
        Me.grpOptions.Name = "grpOptions"
        Me.grpOptions.Size = New System.Drawing.Size(74, 127)
        Me.grpOptions.TabIndex = 23
        Me.grpOptions.TabStop = False
        Me.grpOptions.Text = "Sort List"
        '
        'btnProviderDown
        '
        Me.btnProviderDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProviderDown.Enabled = False
        Me.btnProviderDown.Image = CType(resources.GetObject("btnProviderDown.Image"), System.Drawing.Image)
        Me.btnProviderDown.Location = New System.Drawing.Point(16, 70)
        Me.btnProviderDown.Name = "btnProviderDown"
        Me.btnProviderDown.Size = New System.Drawing.Size(41, 39)
        Me.btnProviderDown.TabIndex = 24
        Me.btnProviderDown.UseVisualStyleBackColor = True
        '
        'btnProviderUP
        '
        Me.btnProviderUP.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnProviderUP.Enabled = False
        Me.btnProviderUP.Image = CType(resources.GetObject("btnProviderUP.Image"), System.Drawing.Image)
        Me.btnProviderUP.Location = New System.Drawing.Point(16, 27)
        Me.btnProviderUP.Name = "btnProviderUP"
        Me.btnProviderUP.Size = New System.Drawing.Size(41, 39)
        Me.btnProviderUP.TabIndex = 23
        Me.btnProviderUP.UseVisualStyleBackColor = True
        '
        'lstvProviders
        '
        Me.lstvProviders.CheckBoxes = True
        Me.lstvProviders.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colProviders})
        Me.lstvProviders.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstvProviders.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstvProviders.HideSelection = False
        Me.lstvProviders.Location = New System.Drawing.Point(20, 63)
        Me.lstvProviders.MultiSelect = False
        Me.lstvProviders.Name = "lstvProviders"
        Me.lstvProviders.ShowGroups = False
        Me.lstvProviders.Size = New System.Drawing.Size(325, 229)
        Me.lstvProviders.SmallImageList = Me.imgRetrieveIT
        Me.lstvProviders.TabIndex = 2
        Me.lstvProviders.UseCompatibleStateImageBehavior = False
        Me.lstvProviders.View = System.Windows.Forms.View.Details
        '
        'colProviders
        '
        Me.colProviders.Text = "Selected Search Providers"
        Me.colProviders.Width = 280
        '
        'imgRetrieveIT
        '
        Me.imgRetrieveIT.ColorDepth = System.Windows.Forms.ColorDepth.Depth8Bit
        Me.imgRetrieveIT.ImageSize = New System.Drawing.Size(16, 16)
        Me.imgRetrieveIT.TransparentColor = System.Drawing.Color.Transparent
        '
        'lblSearchProviders
        '
        Me.lblSearchProviders.AutoSize = True
        Me.lblSearchProviders.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchProviders.Location = New System.Drawing.Point(19, 45)
        Me.lblSearchProviders.Name = "lblSearchProviders"
        Me.lblSearchProviders.Size = New System.Drawing.Size(256, 14)
        Me.lblSearchProviders.TabIndex = 18
        Me.lblSearchProviders.Text = "Tick the Providers to Search for Your Selected Text"
        '
        'txbSearchWord
        '
        Me.txbSearchWord.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txbSearchWord.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txbSearchWord.ForeColor = System.Drawing.Color.Black
        Me.txbSearchWord.Location = New System.Drawing.Point(136, 15)
        Me.txbSearchWord.Name = "txbSearchWord"
        Me.txbSearchWord.Size = New System.Drawing.Size(297, 20)
        Me.txbSearchWord.TabIndex = 0
        Me.txbSearchWord.WordWrap = False
        '
        'lblSearchWord
        '
        Me.lblSearchWord.AutoSize = True
        Me.lblSearchWord.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSearchWord.Location = New System.Drawing.Point(19, 18)
        Me.lblSearchWord.Name = "lblSearchWord"
        Me.lblSearchWord.Size = New System.Drawing.Size(114, 14)
        Me.lblSearchWord.TabIndex = 17
        Me.lblSearchWord.Text = "Selected Search Text:"
        '
        'btnMelriVikSearch
        '
        Me.btnMelriVikSearch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnMelriVikSearch.Enabled = False
        Me.btnMelriVikSearch.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMelriVikSearch.ForeColor = System.Drawing.Color.Black
        Me.btnMelriVikSearch.Image = CType(resources.GetObject("btnMelriVikSearch.Image"), System.Drawing.Image)
        Me.btnMelriVikSearch.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnMelriVikSearch.Location = New System.Drawing.Point(23, 298)
        Me.btnMelriVikSearch.Name = "btnMelriVikSearch"
        Me.btnMelriVikSearch.Size = New System.Drawing.Size(157, 34)
        Me.btnMelriVikSearch.TabIndex = 3
        Me.btnMelriVikSearch.Text = "      Perform Search"
        Me.btnMelriVikSearch.UseVisualStyleBackColor = True
        '
        'tabManageProviders
        '
        Me.tabManageProviders.Controls.Add(Me.chkAllProviders)
        Me.tabManageProviders.Controls.Add(Me.lblAvProviders)
        Me.tabManageProviders.Controls.Add(Me.dgrdProviders)
        Me.tabManageProviders.ImageKey = "Key.png"
        Me.tabManageProviders.Location = New System.Drawing.Point(4, 29)
        Me.tabManageProviders.Name = "tabManageProviders"
        Me.tabManageProviders.Size = New System.Drawing.Size(449, 336)
        Me.tabManageProviders.TabIndex = 3
        Me.tabManageProviders.Text = "Manage Providers"
        Me.tabManageProviders.UseVisualStyleBackColor = True
        '
        'chkAllProviders
        '
        Me.chkAllProviders.AutoSize = True
        Me.chkAllProviders.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chkAllProviders.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAllProviders.Location = New System.Drawing.Point(230, 313)
        Me.chkAllProviders.Name = "chkAllProviders"
        Me.chkAllProviders.Size = New System.Drawing.Size(128, 18)
        Me.chkAllProviders.TabIndex = 20
        Me.chkAllProviders.Text = "Select ALL Providers"
        Me.chkAllProviders.UseVisualStyleBackColor = True
        '
        'lblAvProviders
        '
        Me.lblAvProviders.AutoSize = True
        Me.lblAvProviders.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAvProviders.Location = New System.Drawing.Point(23, 18)
        Me.lblAvProviders.Name = "lblAvProviders"
        Me.lblAvProviders.Size = New System.Drawing.Size(318, 14)
        Me.lblAvProviders.TabIndex = 19
        Me.lblAvProviders.Text = "Select from the list of Available MelriVik Search Providers below" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'dgrdProviders
        '
        Me.dgrdProviders.AllowUserToAddRows = False
        Me.dgrdProviders.AllowUserToDeleteRows = False
        Me.dgrdProviders.AllowUserToResizeColumns = False
        Me.dgrdProviders.AllowUserToResizeRows = False
        Me.dgrdProviders.BackgroundColor = System.Drawing.Color.White
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgrdProviders.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.dgrdProviders.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgrdProviders.Location = New System.Drawing.Point(22, 37)
        Me.dgrdProviders.Name = "dgrdProviders"
        Me.dgrdProviders.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.None
        Me.dgrdProviders.RowHeadersVisible = False
        Me.dgrdProviders.RowTemplate.DefaultCellStyle.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgrdProviders.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dgrdProviders.Size = New System.Drawing.Size(404, 271)
        Me.dgrdProviders.TabIndex = 1
        Me.ttMelriVik.SetToolTip(Me.dgrdProviders, "Click grid column headers to sort content")
        '
        'tabMelriVikOptions
        '
        Me.tabMelriVikOptions.Controls.Add(Me.gbMelriVikOptions)
        Me.tabMelriVikOptions.ImageIndex = 98
        Me.tabMelriVikOptions.Location = New System.Drawing.Point(4, 29)
        Me.tabMelriVikOptions.Name = "tabMelriVikOptions"
        Me.tabMelriVikOptions.Size = New System.Drawing.Size(449, 336)
        Me.tabMelriVikOptions.TabIndex = 1
        Me.tabMelriVikOptions.Text = "User Options"
        Me.tabMelriVikOptions.UseVisualStyleBackColor = True
        '
        'gbMelriVikOptions
        '
        Me.gbMelriVikOptions.Controls.Add(Me.cmbTopProviders)
        Me.gbMelriVikOptions.Controls.Add(Me.PictureBox1)
        Me.gbMelriVikOptions.Controls.Add(Me.lnkSupport)
        Me.gbMelriVikOptions.Controls.Add(Me.chkToolTip)
        Me.gbMelriVikOptions.Controls.Add(Me.chkAutoCloseForm)
        Me.gbMelriVikOptions.Controls.Add(Me.chkPromptNewProviders)
        Me.gbMelriVikOptions.Controls.Add(Me.lblTopXProviders2)
        Me.gbMelriVikOptions.Controls.Add(Me.lblTopXProviders1)
        Me.gbMelriVikOptions.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gbMelriVikOptions.Location = New System.Drawing.Point(17, 14)
        Me.gbMelriVikOptions.Name = "gbMelriVikOptions"
        Me.gbMelriVikOptions.Size = New System.Drawing.Size(414, 305)
        Me.gbMelriVikOptions.TabIndex = 1
        Me.gbMelriVikOptions.TabStop = False
        Me.gbMelriVikOptions.Text = "User Options"
        '
        'cmbTopProviders
        '
        Me.cmbTopProviders.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTopProviders.FormattingEnabled = True
        Me.cmbTopProviders.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25"})
        Me.cmbTopProviders.Location = New System.Drawing.Point(72, 103)
        Me.cmbTopProviders.Name = "cmbTopProviders"
        Me.cmbTopProviders.Size = New System.Drawing.Size(49, 23)
        Me.cmbTopProviders.TabIndex = 17
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.InitialImage = CType(resources.GetObject("PictureBox1.InitialImage"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(13, 171)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(18, 18)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'lnkSupport
        '
        Me.lnkSupport.AutoSize = True
        Me.lnkSupport.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnkSupport.Location = New System.Drawing.Point(34, 173)
        Me.lnkSupport.Name = "lnkSupport"
        Me.lnkSupport.Size = New System.Drawing.Size(117, 14)
        Me.lnkSupport.TabIndex = 15
        Me.lnkSupport.TabStop = True
        Me.lnkSupport.Text = "MelriVik Hints and Tips"
        '
        'chkToolTip
        '
        Me.chkToolTip.AutoSize = True
        Me.chkToolTip.Checked = True
        Me.chkToolTip.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkToolTip.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkToolTip.Location = New System.Drawing.Point(15, 40)
        Me.chkToolTip.Name = "chkToolTip"
        Me.chkToolTip.Size = New System.Drawing.Size(135, 18)
        Me.chkToolTip.TabIndex = 7
        Me.chkToolTip.Text = "Turn ON/OFF Tool Tips"
        Me.chkToolTip.UseVisualStyleBackColor = True
        '
        'chkAutoCloseForm
        '
        Me.chkAutoCloseForm.AutoSize = True
        Me.chkAutoCloseForm.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkAutoCloseForm.Location = New System.Drawing.Point(15, 74)
        Me.chkAutoCloseForm.Name = "chkAutoCloseForm"
        Me.chkAutoCloseForm.Size = New System.Drawing.Size(258, 18)
        Me.chkAutoCloseForm.TabIndex = 7
        Me.chkAutoCloseForm.Text = "Close Window After Each Selected Text Search"
        Me.chkAutoCloseForm.UseVisualStyleBackColor = True
        '
        'chkPromptNewProviders
        '
        Me.chkPromptNewProviders.AutoSize = True
        Me.chkPromptNewProviders.Checked = True
        Me.chkPromptNewProviders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPromptNewProviders.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkPromptNewProviders.Location = New System.Drawing.Point(15, 138)
        Me.chkPromptNewProviders.Name = "chkPromptNewProviders"
        Me.chkPromptNewProviders.Size = New System.Drawing.Size(286, 18)
        Me.chkPromptNewProviders.TabIndex = 9
        Me.chkPromptNewProviders.Text = "Prompt me when NEW Search Providers are Available"
        Me.chkPromptNewProviders.UseVisualStyleBackColor = True
        '
        'lblTopXProviders2
        '
        Me.lblTopXProviders2.AutoSize = True
        Me.lblTopXProviders2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopXProviders2.Location = New System.Drawing.Point(126, 107)
        Me.lblTopXProviders2.Name = "lblTopXProviders2"
        Me.lblTopXProviders2.Size = New System.Drawing.Size(259, 14)
        Me.lblTopXProviders2.TabIndex = 5
        Me.lblTopXProviders2.Text = "Search Providers in MelriVik Context Menu (Max 25)"
        '
        'lblTopXProviders1
        '
        Me.lblTopXProviders1.AutoSize = True
        Me.lblTopXProviders1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTopXProviders1.Location = New System.Drawing.Point(12, 107)
        Me.lblTopXProviders1.Name = "lblTopXProviders1"
        Me.lblTopXProviders1.Size = New System.Drawing.Size(57, 14)
        Me.lblTopXProviders1.TabIndex = 4
        Me.lblTopXProviders1.Text = "Show Top"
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
        'ttMelriVik
        '
        Me.ttMelriVik.AutomaticDelay = 10
        Me.ttMelriVik.AutoPopDelay = 6000
        Me.ttMelriVik.ForeColor = System.Drawing.Color.Black
        Me.ttMelriVik.InitialDelay = 10
        Me.ttMelriVik.ReshowDelay = 2
        '
        'btnClose
        '
        Me.btnClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnClose.Font = New System.Drawing.Font("Arial", 10.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Image = CType(resources.GetObject("btnClose.Image"), System.Drawing.Image)
        Me.btnClose.Location = New System.Drawing.Point(428, 437)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(36, 33)
        Me.btnClose.TabIndex = 6
        Me.ttMelriVik.SetToolTip(Me.btnClose, "Close Form")
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'imgMelriVik
        '
        Me.imgMelriVik.Image = CType(resources.GetObject("imgMelriVik.Image"), System.Drawing.Image)
        Me.imgMelriVik.InitialImage = CType(resources.GetObject("imgMelriVik.InitialImage"), System.Drawing.Image)
        Me.imgMelriVik.Location = New System.Drawing.Point(-6, -10)
        Me.imgMelriVik.Name = "imgMelriVik"
        Me.imgMelriVik.Size = New System.Drawing.Size(86, 78)
        Me.imgMelriVik.TabIndex = 10
        Me.imgMelriVik.TabStop = False
        Me.ttMelriVik.SetToolTip(Me.imgMelriVik, "Click to visit our Website")
        '
        'lblMelriVik
        '
        Me.lblMelriVik.AutoSize = True
        Me.lblMelriVik.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMelriVik.Location = New System.Drawing.Point(74, 19)
        Me.lblMelriVik.Name = "lblMelriVik"
        Me.lblMelriVik.Size = New System.Drawing.Size(196, 19)
        Me.lblMelriVik.TabIndex = 11
        Me.lblMelriVik.Text = "Search Provider Options"
        '
        'rtxReqProvider
        '
        Me.rtxReqProvider.BackColor = System.Drawing.SystemColors.Control
        Me.rtxReqProvider.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.rtxReqProvider.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rtxReqProvider.Location = New System.Drawing.Point(53, 434)
        Me.rtxReqProvider.Name = "rtxReqProvider"
        Me.rtxReqProvider.ReadOnly = True
        Me.rtxReqProvider.Size = New System.Drawing.Size(338, 39)
        Me.rtxReqProvider.TabIndex = 13
        Me.rtxReqProvider.Text = "Got a Search Provider that you would like to see in the list? Let us know about it" & _
            " at  www.searchprovider.example"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(14, 433)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(35, 36)
        Me.PictureBox2.TabIndex = 14
        Me.PictureBox2.TabStop = False
        '
        'frmMultiSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(482, 478)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.lblMelriVik)
        Me.Controls.Add(Me.rtxReqProvider)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.tabMelriVikAdv)
        Me.Controls.Add(Me.imgMelriVik)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMultiSearch"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = " MelriVik Version 1.0 - Search  Provider Options"
        Me.TopMost = True
        Me.tabMelriVikAdv.ResumeLayout(False)
        Me.tabMultiSearch.ResumeLayout(False)
        Me.tabMultiSearch.PerformLayout()
        Me.grpOptions.ResumeLayout(False)
        Me.tabManageProviders.ResumeLayout(False)
        Me.tabManageProviders.PerformLayout()
        CType(Me.dgrdProviders, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabMelriVikOptions.ResumeLayout(False)
        Me.gbMelriVikOptions.ResumeLayout(False)
        Me.gbMelriVikOptions.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgMelriVik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tabMelriVikAdv As System.Windows.Forms.TabControl
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ttMelriVik As System.Windows.Forms.ToolTip
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents imgMelriVik As System.Windows.Forms.PictureBox
    Friend WithEvents lblMelriVik As System.Windows.Forms.Label
    Friend WithEvents tabMelriVikOptions As System.Windows.Forms.TabPage
    Friend WithEvents gbMelriVikOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblTopXProviders2 As System.Windows.Forms.Label
    Friend WithEvents lblTopXProviders1 As System.Windows.Forms.Label
    Friend WithEvents chkPromptNewProviders As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoCloseForm As System.Windows.Forms.CheckBox
    Friend WithEvents chkToolTip As System.Windows.Forms.CheckBox
    Friend WithEvents tabMultiSearch As System.Windows.Forms.TabPage
    Friend WithEvents lblSearchProviders As System.Windows.Forms.Label
    Friend WithEvents txbSearchWord As System.Windows.Forms.TextBox
    Friend WithEvents lblSearchWord As System.Windows.Forms.Label
    Friend WithEvents btnMelriVikSearch As System.Windows.Forms.Button
    Friend WithEvents lstvProviders As System.Windows.Forms.ListView
    Friend WithEvents imgRetrieveIT As System.Windows.Forms.ImageList
    Friend WithEvents colProviders As System.Windows.Forms.ColumnHeader
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lnkSupport As System.Windows.Forms.LinkLabel
    Friend WithEvents grpOptions As System.Windows.Forms.GroupBox
    Friend WithEvents btnProviderDown As System.Windows.Forms.Button
    Friend WithEvents btnProviderUP As System.Windows.Forms.Button
    Friend WithEvents rtxReqProvider As System.Windows.Forms.RichTextBox
    Friend WithEvents cmbTopProviders As System.Windows.Forms.ComboBox
    Friend WithEvents tabManageProviders As System.Windows.Forms.TabPage
    Friend WithEvents dgrdProviders As System.Windows.Forms.DataGridView
    Friend WithEvents lblAvProviders As System.Windows.Forms.Label
    Friend WithEvents chkAllProviders As System.Windows.Forms.CheckBox
    Friend WithEvents lblURL As System.Windows.Forms.Label
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
End Class
