<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOptions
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
        Dim SuperToolTip1 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem1 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem1 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip2 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem2 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem2 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim SuperToolTip3 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem3 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem3 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim ToolTipSeparatorItem1 As DevExpress.Utils.ToolTipSeparatorItem = New DevExpress.Utils.ToolTipSeparatorItem()
        Dim ToolTipTitleItem4 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim SuperToolTip4 As DevExpress.Utils.SuperToolTip = New DevExpress.Utils.SuperToolTip()
        Dim ToolTipTitleItem5 As DevExpress.Utils.ToolTipTitleItem = New DevExpress.Utils.ToolTipTitleItem()
        Dim ToolTipItem4 As DevExpress.Utils.ToolTipItem = New DevExpress.Utils.ToolTipItem()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOptions))
        Me.gcAlgorithms = New DevExpress.XtraEditors.GroupControl()
        Me.ckSHA1base32 = New DevExpress.XtraEditors.CheckEdit()
        Me.StyleController1 = New DevExpress.XtraEditors.StyleController(Me.components)
        Me.ckMD4 = New DevExpress.XtraEditors.CheckEdit()
        Me.ckMD5 = New DevExpress.XtraEditors.CheckEdit()
        Me.ckTiger = New DevExpress.XtraEditors.CheckEdit()
        Me.ckWhirlpool = New DevExpress.XtraEditors.CheckEdit()
        Me.ckSHA256 = New DevExpress.XtraEditors.CheckEdit()
        Me.ckSHA512 = New DevExpress.XtraEditors.CheckEdit()
        Me.ckRipeMD = New DevExpress.XtraEditors.CheckEdit()
        Me.ckeMule = New DevExpress.XtraEditors.CheckEdit()
        Me.ckCRC = New DevExpress.XtraEditors.CheckEdit()
        Me.ckSHA1base16 = New DevExpress.XtraEditors.CheckEdit()
        Me.gcSaveResults = New DevExpress.XtraEditors.GroupControl()
        Me.LabelControl3 = New DevExpress.XtraEditors.LabelControl()
        Me.rgDelimiter = New DevExpress.XtraEditors.RadioGroup()
        Me.btnClearFolder = New DevExpress.XtraEditors.SimpleButton()
        Me.btnSelectFolder = New DevExpress.XtraEditors.SimpleButton()
        Me.txtDefaultSavePath = New DevExpress.XtraEditors.TextEdit()
        Me.LabelControl2 = New DevExpress.XtraEditors.LabelControl()
        Me.ckAutoSave = New DevExpress.XtraEditors.CheckEdit()
        Me.btnSave = New DevExpress.XtraEditors.SimpleButton()
        Me.btnCancel = New DevExpress.XtraEditors.SimpleButton()
        Me.fbDefaultPath = New System.Windows.Forms.FolderBrowserDialog()
        Me.gbThreads = New DevExpress.XtraEditors.GroupControl()
        Me.tbMaxThreads = New DevExpress.XtraEditors.TrackBarControl()
        Me.gcOther = New DevExpress.XtraEditors.GroupControl()
        Me.ckClearResultsBetweenRuns = New DevExpress.XtraEditors.CheckEdit()
        Me.ckSSDeep = New DevExpress.XtraEditors.CheckEdit()
        Me.llHash = New System.Windows.Forms.LinkLabel()
        CType(Me.gcAlgorithms, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcAlgorithms.SuspendLayout()
        CType(Me.ckSHA1base32.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckMD4.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckMD5.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckTiger.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckWhirlpool.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckSHA256.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckSHA512.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckRipeMD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckeMule.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckCRC.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckSHA1base16.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcSaveResults, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcSaveResults.SuspendLayout()
        CType(Me.rgDelimiter.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDefaultSavePath.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckAutoSave.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gbThreads, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbThreads.SuspendLayout()
        CType(Me.tbMaxThreads, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.tbMaxThreads.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gcOther, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gcOther.SuspendLayout()
        CType(Me.ckClearResultsBetweenRuns.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckSSDeep.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gcAlgorithms
        '
        Me.gcAlgorithms.Controls.Add(Me.llHash)
        Me.gcAlgorithms.Controls.Add(Me.ckSSDeep)
        Me.gcAlgorithms.Controls.Add(Me.ckSHA1base32)
        Me.gcAlgorithms.Controls.Add(Me.ckMD4)
        Me.gcAlgorithms.Controls.Add(Me.ckMD5)
        Me.gcAlgorithms.Controls.Add(Me.ckTiger)
        Me.gcAlgorithms.Controls.Add(Me.ckWhirlpool)
        Me.gcAlgorithms.Controls.Add(Me.ckSHA256)
        Me.gcAlgorithms.Controls.Add(Me.ckSHA512)
        Me.gcAlgorithms.Controls.Add(Me.ckRipeMD)
        Me.gcAlgorithms.Controls.Add(Me.ckeMule)
        Me.gcAlgorithms.Controls.Add(Me.ckCRC)
        Me.gcAlgorithms.Controls.Add(Me.ckSHA1base16)
        Me.gcAlgorithms.Location = New System.Drawing.Point(12, 12)
        Me.gcAlgorithms.LookAndFeel.SkinName = "Seven Classic"
        Me.gcAlgorithms.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcAlgorithms.Name = "gcAlgorithms"
        Me.gcAlgorithms.Size = New System.Drawing.Size(567, 138)
        Me.gcAlgorithms.TabIndex = 0
        Me.gcAlgorithms.Text = "Hash algorithms"
        '
        'ckSHA1base32
        '
        Me.ckSHA1base32.Location = New System.Drawing.Point(5, 54)
        Me.ckSHA1base32.Name = "ckSHA1base32"
        Me.ckSHA1base32.Properties.Caption = "SHA1 base32"
        Me.ckSHA1base32.Size = New System.Drawing.Size(112, 19)
        Me.ckSHA1base32.StyleController = Me.StyleController1
        Me.ckSHA1base32.TabIndex = 1
        '
        'StyleController1
        '
        Me.StyleController1.LookAndFeel.SkinName = "Seven Classic"
        Me.StyleController1.LookAndFeel.UseDefaultLookAndFeel = False
        '
        'ckMD4
        '
        Me.ckMD4.Location = New System.Drawing.Point(5, 79)
        Me.ckMD4.Name = "ckMD4"
        Me.ckMD4.Properties.Caption = "MD4"
        Me.ckMD4.Size = New System.Drawing.Size(75, 19)
        Me.ckMD4.StyleController = Me.StyleController1
        Me.ckMD4.TabIndex = 2
        '
        'ckMD5
        '
        Me.ckMD5.Location = New System.Drawing.Point(5, 104)
        Me.ckMD5.Name = "ckMD5"
        Me.ckMD5.Properties.Caption = "MD5"
        Me.ckMD5.Size = New System.Drawing.Size(75, 19)
        Me.ckMD5.StyleController = Me.StyleController1
        Me.ckMD5.TabIndex = 3
        '
        'ckTiger
        '
        Me.ckTiger.Location = New System.Drawing.Point(196, 29)
        Me.ckTiger.Name = "ckTiger"
        Me.ckTiger.Properties.Caption = "Tiger"
        Me.ckTiger.Size = New System.Drawing.Size(75, 19)
        Me.ckTiger.StyleController = Me.StyleController1
        Me.ckTiger.TabIndex = 4
        '
        'ckWhirlpool
        '
        Me.ckWhirlpool.Location = New System.Drawing.Point(196, 54)
        Me.ckWhirlpool.Name = "ckWhirlpool"
        Me.ckWhirlpool.Properties.Caption = "Whirlpool"
        Me.ckWhirlpool.Size = New System.Drawing.Size(75, 19)
        Me.ckWhirlpool.StyleController = Me.StyleController1
        Me.ckWhirlpool.TabIndex = 5
        '
        'ckSHA256
        '
        Me.ckSHA256.Location = New System.Drawing.Point(196, 79)
        Me.ckSHA256.Name = "ckSHA256"
        Me.ckSHA256.Properties.Caption = "SHA-256"
        Me.ckSHA256.Size = New System.Drawing.Size(75, 19)
        Me.ckSHA256.StyleController = Me.StyleController1
        Me.ckSHA256.TabIndex = 6
        '
        'ckSHA512
        '
        Me.ckSHA512.Location = New System.Drawing.Point(196, 104)
        Me.ckSHA512.Name = "ckSHA512"
        Me.ckSHA512.Properties.Caption = "SHA-512"
        Me.ckSHA512.Size = New System.Drawing.Size(75, 19)
        Me.ckSHA512.StyleController = Me.StyleController1
        Me.ckSHA512.TabIndex = 7
        '
        'ckRipeMD
        '
        Me.ckRipeMD.Location = New System.Drawing.Point(387, 29)
        Me.ckRipeMD.Name = "ckRipeMD"
        Me.ckRipeMD.Properties.Caption = "RipeMD-256"
        Me.ckRipeMD.Size = New System.Drawing.Size(137, 19)
        Me.ckRipeMD.StyleController = Me.StyleController1
        Me.ckRipeMD.TabIndex = 8
        '
        'ckeMule
        '
        Me.ckeMule.Location = New System.Drawing.Point(387, 54)
        Me.ckeMule.Name = "ckeMule"
        Me.ckeMule.Properties.Caption = "eMule/eDonkey"
        Me.ckeMule.Size = New System.Drawing.Size(106, 19)
        Me.ckeMule.StyleController = Me.StyleController1
        Me.ckeMule.TabIndex = 9
        '
        'ckCRC
        '
        Me.ckCRC.Location = New System.Drawing.Point(387, 79)
        Me.ckCRC.Name = "ckCRC"
        Me.ckCRC.Properties.Caption = "CRC32"
        Me.ckCRC.Size = New System.Drawing.Size(75, 19)
        Me.ckCRC.StyleController = Me.StyleController1
        Me.ckCRC.TabIndex = 10
        '
        'ckSHA1base16
        '
        Me.ckSHA1base16.Location = New System.Drawing.Point(5, 29)
        Me.ckSHA1base16.Name = "ckSHA1base16"
        Me.ckSHA1base16.Properties.Caption = "SHA1 base16"
        Me.ckSHA1base16.Size = New System.Drawing.Size(112, 19)
        Me.ckSHA1base16.StyleController = Me.StyleController1
        Me.ckSHA1base16.TabIndex = 0
        '
        'gcSaveResults
        '
        Me.gcSaveResults.Controls.Add(Me.LabelControl3)
        Me.gcSaveResults.Controls.Add(Me.rgDelimiter)
        Me.gcSaveResults.Controls.Add(Me.btnClearFolder)
        Me.gcSaveResults.Controls.Add(Me.btnSelectFolder)
        Me.gcSaveResults.Controls.Add(Me.txtDefaultSavePath)
        Me.gcSaveResults.Controls.Add(Me.LabelControl2)
        Me.gcSaveResults.Location = New System.Drawing.Point(12, 298)
        Me.gcSaveResults.LookAndFeel.SkinName = "Seven Classic"
        Me.gcSaveResults.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcSaveResults.Name = "gcSaveResults"
        Me.gcSaveResults.Size = New System.Drawing.Size(567, 123)
        Me.gcSaveResults.TabIndex = 2
        Me.gcSaveResults.Text = "Save defaults"
        '
        'LabelControl3
        '
        Me.LabelControl3.Location = New System.Drawing.Point(8, 89)
        Me.LabelControl3.Name = "LabelControl3"
        Me.LabelControl3.Size = New System.Drawing.Size(59, 13)
        Me.LabelControl3.TabIndex = 19
        Me.LabelControl3.Text = "File delimiter"
        '
        'rgDelimiter
        '
        Me.rgDelimiter.EditValue = "Tab"
        Me.rgDelimiter.Location = New System.Drawing.Point(86, 84)
        Me.rgDelimiter.Name = "rgDelimiter"
        Me.rgDelimiter.Properties.Appearance.BackColor = System.Drawing.SystemColors.Control
        Me.rgDelimiter.Properties.Appearance.Options.UseBackColor = True
        Me.rgDelimiter.Properties.Items.AddRange(New DevExpress.XtraEditors.Controls.RadioGroupItem() {New DevExpress.XtraEditors.Controls.RadioGroupItem("Tab", "Tab"), New DevExpress.XtraEditors.Controls.RadioGroupItem("Pipe", "Pipe"), New DevExpress.XtraEditors.Controls.RadioGroupItem("Excel", "Excel")})
        Me.rgDelimiter.Size = New System.Drawing.Size(197, 23)
        Me.rgDelimiter.StyleController = Me.StyleController1
        Me.rgDelimiter.TabIndex = 3
        '
        'btnClearFolder
        '
        Me.btnClearFolder.Enabled = False
        Me.btnClearFolder.Location = New System.Drawing.Point(487, 55)
        Me.btnClearFolder.Name = "btnClearFolder"
        Me.btnClearFolder.Size = New System.Drawing.Size(75, 23)
        Me.btnClearFolder.StyleController = Me.StyleController1
        Me.btnClearFolder.TabIndex = 2
        Me.btnClearFolder.Text = "Clear"
        '
        'btnSelectFolder
        '
        Me.btnSelectFolder.Location = New System.Drawing.Point(406, 55)
        Me.btnSelectFolder.Name = "btnSelectFolder"
        Me.btnSelectFolder.Size = New System.Drawing.Size(75, 23)
        Me.btnSelectFolder.StyleController = Me.StyleController1
        Me.btnSelectFolder.TabIndex = 1
        Me.btnSelectFolder.Text = "Select folder"
        '
        'txtDefaultSavePath
        '
        Me.txtDefaultSavePath.Location = New System.Drawing.Point(86, 29)
        Me.txtDefaultSavePath.Name = "txtDefaultSavePath"
        Me.txtDefaultSavePath.Properties.ReadOnly = True
        Me.txtDefaultSavePath.Size = New System.Drawing.Size(476, 20)
        Me.txtDefaultSavePath.StyleController = Me.StyleController1
        ToolTipTitleItem1.Text = "Default path"
        ToolTipItem1.LeftIndent = 6
        ToolTipItem1.Text = "The path used to save hashing results to when 'Auto save results' is checked"
        SuperToolTip1.Items.Add(ToolTipTitleItem1)
        SuperToolTip1.Items.Add(ToolTipItem1)
        Me.txtDefaultSavePath.SuperTip = SuperToolTip1
        Me.txtDefaultSavePath.TabIndex = 0
        '
        'LabelControl2
        '
        Me.LabelControl2.Location = New System.Drawing.Point(7, 32)
        Me.LabelControl2.Name = "LabelControl2"
        Me.LabelControl2.Size = New System.Drawing.Size(60, 13)
        Me.LabelControl2.TabIndex = 13
        Me.LabelControl2.Text = "Default path"
        '
        'ckAutoSave
        '
        Me.ckAutoSave.Location = New System.Drawing.Point(196, 24)
        Me.ckAutoSave.Name = "ckAutoSave"
        Me.ckAutoSave.Properties.Caption = "Auto save results"
        Me.ckAutoSave.Size = New System.Drawing.Size(106, 19)
        Me.ckAutoSave.StyleController = Me.StyleController1
        ToolTipTitleItem2.Text = "Auto save results"
        ToolTipItem2.LeftIndent = 6
        ToolTipItem2.Text = "If checked, Hasher will save results to the path specificed in 'Default path' us" & _
    "ing the file delimiter selected in 'File delimiter'"
        SuperToolTip2.Items.Add(ToolTipTitleItem2)
        SuperToolTip2.Items.Add(ToolTipItem2)
        Me.ckAutoSave.SuperTip = SuperToolTip2
        Me.ckAutoSave.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(423, 505)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(75, 23)
        Me.btnSave.StyleController = Me.StyleController1
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(504, 505)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(75, 23)
        Me.btnCancel.StyleController = Me.StyleController1
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'fbDefaultPath
        '
        Me.fbDefaultPath.Description = "Select a folder"
        '
        'gbThreads
        '
        Me.gbThreads.Controls.Add(Me.tbMaxThreads)
        Me.gbThreads.Location = New System.Drawing.Point(13, 172)
        Me.gbThreads.LookAndFeel.SkinName = "Seven Classic"
        Me.gbThreads.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gbThreads.Name = "gbThreads"
        Me.gbThreads.Size = New System.Drawing.Size(567, 100)
        Me.gbThreads.TabIndex = 1
        Me.gbThreads.Text = "Number of worker threads"
        '
        'tbMaxThreads
        '
        Me.tbMaxThreads.EditValue = 10
        Me.tbMaxThreads.Location = New System.Drawing.Point(5, 29)
        Me.tbMaxThreads.Name = "tbMaxThreads"
        Me.tbMaxThreads.Properties.LabelAppearance.Options.UseTextOptions = True
        Me.tbMaxThreads.Properties.LabelAppearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.tbMaxThreads.Properties.Maximum = 25
        Me.tbMaxThreads.Properties.Minimum = 1
        Me.tbMaxThreads.Properties.ShowLabels = True
        Me.tbMaxThreads.Properties.ShowValueToolTip = True
        Me.tbMaxThreads.Size = New System.Drawing.Size(555, 45)
        Me.tbMaxThreads.StyleController = Me.StyleController1
        ToolTipTitleItem3.Text = "Number of worker threads"
        ToolTipItem3.LeftIndent = 6
        ToolTipItem3.Text = "Select the number of threads to hash files"
        ToolTipTitleItem4.LeftIndent = 6
        ToolTipTitleItem4.Text = "More threads does not necessarily mean faster processing! Balance this value with" & _
    " the I/O speed of the storage device where files to be hashed reside"
        SuperToolTip3.Items.Add(ToolTipTitleItem3)
        SuperToolTip3.Items.Add(ToolTipItem3)
        SuperToolTip3.Items.Add(ToolTipSeparatorItem1)
        SuperToolTip3.Items.Add(ToolTipTitleItem4)
        Me.tbMaxThreads.SuperTip = SuperToolTip3
        Me.tbMaxThreads.TabIndex = 0
        Me.tbMaxThreads.Value = 10
        '
        'gcOther
        '
        Me.gcOther.Controls.Add(Me.ckClearResultsBetweenRuns)
        Me.gcOther.Controls.Add(Me.ckAutoSave)
        Me.gcOther.Location = New System.Drawing.Point(12, 427)
        Me.gcOther.LookAndFeel.SkinName = "Seven Classic"
        Me.gcOther.LookAndFeel.UseDefaultLookAndFeel = False
        Me.gcOther.Name = "gcOther"
        Me.gcOther.Size = New System.Drawing.Size(567, 72)
        Me.gcOther.TabIndex = 3
        Me.gcOther.Text = "Other settings"
        '
        'ckClearResultsBetweenRuns
        '
        Me.ckClearResultsBetweenRuns.EditValue = True
        Me.ckClearResultsBetweenRuns.Location = New System.Drawing.Point(5, 24)
        Me.ckClearResultsBetweenRuns.Name = "ckClearResultsBetweenRuns"
        Me.ckClearResultsBetweenRuns.Properties.Caption = "Clear results between runs"
        Me.ckClearResultsBetweenRuns.Size = New System.Drawing.Size(174, 19)
        Me.ckClearResultsBetweenRuns.StyleController = Me.StyleController1
        ToolTipTitleItem5.Text = "Clear results between runs"
        ToolTipItem4.LeftIndent = 6
        ToolTipItem4.Text = "Uncheck to preserve existing hash results"
        SuperToolTip4.Items.Add(ToolTipTitleItem5)
        SuperToolTip4.Items.Add(ToolTipItem4)
        Me.ckClearResultsBetweenRuns.SuperTip = SuperToolTip4
        Me.ckClearResultsBetweenRuns.TabIndex = 0
        '
        'ckSSDeep
        '
        Me.ckSSDeep.Location = New System.Drawing.Point(387, 104)
        Me.ckSSDeep.Name = "ckSSDeep"
        Me.ckSSDeep.Properties.Caption = "SSDEEP"
        Me.ckSSDeep.Size = New System.Drawing.Size(75, 19)
        Me.ckSSDeep.StyleController = Me.StyleController1
        Me.ckSSDeep.TabIndex = 11
        '
        'llHash
        '
        Me.llHash.AutoSize = True
        Me.llHash.Location = New System.Drawing.Point(468, 107)
        Me.llHash.Name = "llHash"
        Me.llHash.TabIndex = 12
        Me.llHash.TabStop = True
        Me.llHash.Text = "Hash functions"
        '
        'FrmOptions
        '
        Me.AcceptButton = Me.btnSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(592, 539)
        Me.Controls.Add(Me.gcOther)
        Me.Controls.Add(Me.gbThreads)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.gcSaveResults)
        Me.Controls.Add(Me.gcAlgorithms)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Options"
        CType(Me.gcAlgorithms, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcAlgorithms.ResumeLayout(False)
        CType(Me.ckSHA1base32.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StyleController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckMD4.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckMD5.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckTiger.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckWhirlpool.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckSHA256.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckSHA512.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckRipeMD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckeMule.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckCRC.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckSHA1base16.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcSaveResults, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcSaveResults.ResumeLayout(False)
        Me.gcSaveResults.PerformLayout()
        CType(Me.rgDelimiter.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDefaultSavePath.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckAutoSave.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gbThreads, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbThreads.ResumeLayout(False)
        Me.gbThreads.PerformLayout()
        CType(Me.tbMaxThreads.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.tbMaxThreads, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gcOther, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gcOther.ResumeLayout(False)
        CType(Me.ckClearResultsBetweenRuns.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckSSDeep.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents gcAlgorithms As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ckSHA1base32 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckMD4 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckMD5 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckTiger As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckWhirlpool As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckSHA256 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckSHA512 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckRipeMD As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckeMule As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckCRC As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents ckSHA1base16 As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents gcSaveResults As DevExpress.XtraEditors.GroupControl
    Friend WithEvents btnSave As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnCancel As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents txtDefaultSavePath As DevExpress.XtraEditors.TextEdit
    Friend WithEvents LabelControl2 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents rgDelimiter As DevExpress.XtraEditors.RadioGroup
    Friend WithEvents btnClearFolder As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents btnSelectFolder As DevExpress.XtraEditors.SimpleButton
    Friend WithEvents LabelControl3 As DevExpress.XtraEditors.LabelControl
    Friend WithEvents ckAutoSave As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents fbDefaultPath As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents gbThreads As DevExpress.XtraEditors.GroupControl
    Friend WithEvents tbMaxThreads As DevExpress.XtraEditors.TrackBarControl
    Friend WithEvents gcOther As DevExpress.XtraEditors.GroupControl
    Friend WithEvents ckClearResultsBetweenRuns As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents StyleController1 As DevExpress.XtraEditors.StyleController
    Friend WithEvents ckSSDeep As DevExpress.XtraEditors.CheckEdit
    Friend WithEvents llHash As System.Windows.Forms.LinkLabel
End Class
