<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
    Me.grbDownload = New System.Windows.Forms.GroupBox()
    Me.btnResumeDownload = New System.Windows.Forms.Button()
    Me.btnStopDownload = New System.Windows.Forms.Button()
    Me.btnDownload = New System.Windows.Forms.Button()
    Me.grbProxySettings = New System.Windows.Forms.GroupBox()
    Me.label1 = New System.Windows.Forms.Label()
    Me.lnlUpgradeToProEdition2 = New System.Windows.Forms.LinkLabel()
    Me.cmbProxyMethod = New System.Windows.Forms.ComboBox()
    Me.lblProxyMethod = New System.Windows.Forms.Label()
    Me.txtProxyPort = New System.Windows.Forms.TextBox()
    Me.lblProxyPort = New System.Windows.Forms.Label()
    Me.txtProxyHost = New System.Windows.Forms.TextBox()
    Me.lblProxyHost = New System.Windows.Forms.Label()
    Me.cmbProxyProtocol = New System.Windows.Forms.ComboBox()
    Me.btnSetProxy = New System.Windows.Forms.Button()
    Me.txtProxyPassword = New System.Windows.Forms.TextBox()
    Me.lblProxyPassword = New System.Windows.Forms.Label()
    Me.txtProxyUserName = New System.Windows.Forms.TextBox()
    Me.lblProxyUserName = New System.Windows.Forms.Label()
    Me.lblProxyProtocol = New System.Windows.Forms.Label()
    Me.grbFilesToDownload = New System.Windows.Forms.GroupBox()
    Me.lnlUpgradeToProEdition = New System.Windows.Forms.LinkLabel()
    Me.lblFreeEditionLimitations = New System.Windows.Forms.Label()
    Me.btnClearFiles = New System.Windows.Forms.Button()
    Me.btnAddFile = New System.Windows.Forms.Button()
    Me.txtFilePassword = New System.Windows.Forms.TextBox()
    Me.lblFilePassword = New System.Windows.Forms.Label()
    Me.txtFileUserName = New System.Windows.Forms.TextBox()
    Me.lblFileUserName = New System.Windows.Forms.Label()
    Me.txtFileURL = New System.Windows.Forms.TextBox()
    Me.lblFileURL = New System.Windows.Forms.Label()
    Me.grbColumnsAndProgressBar = New System.Windows.Forms.GroupBox()
    Me.chbShowProgressBar = New System.Windows.Forms.CheckBox()
    Me.btnColumnDown = New System.Windows.Forms.Button()
    Me.btnColumnUp = New System.Windows.Forms.Button()
    Me.btnColumnSet = New System.Windows.Forms.Button()
    Me.btnColumnRemove = New System.Windows.Forms.Button()
    Me.lbCurrentColumns = New System.Windows.Forms.ListBox()
    Me.lbAvailableColumns = New System.Windows.Forms.ListBox()
    Me.lblCurrentColumns = New System.Windows.Forms.Label()
    Me.lblAvailableColumns = New System.Windows.Forms.Label()
    Me.DownloadX = New AxDownloadXFreeLib.AxDownloadX()
    Me.grbDownload.SuspendLayout()
    Me.grbProxySettings.SuspendLayout()
    Me.grbFilesToDownload.SuspendLayout()
    Me.grbColumnsAndProgressBar.SuspendLayout()
    CType(Me.DownloadX, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'grbDownload
    '
    Me.grbDownload.Controls.Add(Me.btnResumeDownload)
    Me.grbDownload.Controls.Add(Me.btnStopDownload)
    Me.grbDownload.Controls.Add(Me.btnDownload)
    Me.grbDownload.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.grbDownload.Location = New System.Drawing.Point(12, 770)
    Me.grbDownload.Name = "grbDownload"
    Me.grbDownload.Size = New System.Drawing.Size(950, 64)
    Me.grbDownload.TabIndex = 4
    Me.grbDownload.TabStop = False
    Me.grbDownload.Text = "Download"
    '
    'btnResumeDownload
    '
    Me.btnResumeDownload.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.btnResumeDownload.Location = New System.Drawing.Point(440, 29)
    Me.btnResumeDownload.Name = "btnResumeDownload"
    Me.btnResumeDownload.Size = New System.Drawing.Size(200, 24)
    Me.btnResumeDownload.TabIndex = 2
    Me.btnResumeDownload.Text = "&Resume Download"
    Me.btnResumeDownload.UseVisualStyleBackColor = True
    '
    'btnStopDownload
    '
    Me.btnStopDownload.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.btnStopDownload.Location = New System.Drawing.Point(227, 29)
    Me.btnStopDownload.Name = "btnStopDownload"
    Me.btnStopDownload.Size = New System.Drawing.Size(200, 24)
    Me.btnStopDownload.TabIndex = 1
    Me.btnStopDownload.Text = "&Stop Download"
    Me.btnStopDownload.UseVisualStyleBackColor = True
    '
    'btnDownload
    '
    Me.btnDownload.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.btnDownload.Location = New System.Drawing.Point(14, 29)
    Me.btnDownload.Name = "btnDownload"
    Me.btnDownload.Size = New System.Drawing.Size(200, 24)
    Me.btnDownload.TabIndex = 0
    Me.btnDownload.Text = "&Download"
    Me.btnDownload.UseVisualStyleBackColor = True
    '
    'grbProxySettings
    '
    Me.grbProxySettings.Controls.Add(Me.label1)
    Me.grbProxySettings.Controls.Add(Me.lnlUpgradeToProEdition2)
    Me.grbProxySettings.Controls.Add(Me.cmbProxyMethod)
    Me.grbProxySettings.Controls.Add(Me.lblProxyMethod)
    Me.grbProxySettings.Controls.Add(Me.txtProxyPort)
    Me.grbProxySettings.Controls.Add(Me.lblProxyPort)
    Me.grbProxySettings.Controls.Add(Me.txtProxyHost)
    Me.grbProxySettings.Controls.Add(Me.lblProxyHost)
    Me.grbProxySettings.Controls.Add(Me.cmbProxyProtocol)
    Me.grbProxySettings.Controls.Add(Me.btnSetProxy)
    Me.grbProxySettings.Controls.Add(Me.txtProxyPassword)
    Me.grbProxySettings.Controls.Add(Me.lblProxyPassword)
    Me.grbProxySettings.Controls.Add(Me.txtProxyUserName)
    Me.grbProxySettings.Controls.Add(Me.lblProxyUserName)
    Me.grbProxySettings.Controls.Add(Me.lblProxyProtocol)
    Me.grbProxySettings.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.grbProxySettings.Location = New System.Drawing.Point(12, 618)
    Me.grbProxySettings.Name = "grbProxySettings"
    Me.grbProxySettings.Size = New System.Drawing.Size(950, 133)
    Me.grbProxySettings.TabIndex = 3
    Me.grbProxySettings.TabStop = False
    Me.grbProxySettings.Text = "Proxy settings"
    '
    'label1
    '
    Me.label1.AutoSize = True
    Me.label1.Font = New System.Drawing.Font("Times New Roman", 9.5!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.label1.Location = New System.Drawing.Point(172, 73)
    Me.label1.Name = "label1"
    Me.label1.Size = New System.Drawing.Size(589, 15)
    Me.label1.TabIndex = 10
    Me.label1.Text = "* The default proxy settings in DownloadX are taken from the proxy settings in Mi" & _
        "crosoft Internet Explorer."
    '
    'lnlUpgradeToProEdition2
    '
    Me.lnlUpgradeToProEdition2.ActiveLinkColor = System.Drawing.Color.Blue
    Me.lnlUpgradeToProEdition2.AutoSize = True
    Me.lnlUpgradeToProEdition2.Font = New System.Drawing.Font("Times New Roman", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lnlUpgradeToProEdition2.Location = New System.Drawing.Point(369, 98)
    Me.lnlUpgradeToProEdition2.Name = "lnlUpgradeToProEdition2"
    Me.lnlUpgradeToProEdition2.Size = New System.Drawing.Size(514, 15)
    Me.lnlUpgradeToProEdition2.TabIndex = 14
    Me.lnlUpgradeToProEdition2.TabStop = True
    Me.lnlUpgradeToProEdition2.Text = "* Upgrade to Professional Edition to acquire HTTPS, FTP and Secure FTP/FTPS prox" & _
        "y support."
    Me.lnlUpgradeToProEdition2.VisitedLinkColor = System.Drawing.Color.Blue
    '
    'cmbProxyMethod
    '
    Me.cmbProxyMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbProxyMethod.Font = New System.Drawing.Font("Arial", 9.5!)
    Me.cmbProxyMethod.FormattingEnabled = True
    Me.cmbProxyMethod.ItemHeight = 16
    Me.cmbProxyMethod.Location = New System.Drawing.Point(14, 98)
    Me.cmbProxyMethod.MaxDropDownItems = 4
    Me.cmbProxyMethod.Name = "cmbProxyMethod"
    Me.cmbProxyMethod.Size = New System.Drawing.Size(199, 24)
    Me.cmbProxyMethod.TabIndex = 12
    '
    'lblProxyMethod
    '
    Me.lblProxyMethod.AutoSize = True
    Me.lblProxyMethod.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblProxyMethod.Location = New System.Drawing.Point(10, 76)
    Me.lblProxyMethod.Name = "lblProxyMethod"
    Me.lblProxyMethod.Size = New System.Drawing.Size(60, 19)
    Me.lblProxyMethod.TabIndex = 11
    Me.lblProxyMethod.Text = "Method:"
    '
    'txtProxyPort
    '
    Me.txtProxyPort.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtProxyPort.Location = New System.Drawing.Point(335, 48)
    Me.txtProxyPort.Name = "txtProxyPort"
    Me.txtProxyPort.Size = New System.Drawing.Size(150, 22)
    Me.txtProxyPort.TabIndex = 5
    '
    'lblProxyPort
    '
    Me.lblProxyPort.AutoSize = True
    Me.lblProxyPort.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblProxyPort.Location = New System.Drawing.Point(331, 26)
    Me.lblProxyPort.Name = "lblProxyPort"
    Me.lblProxyPort.Size = New System.Drawing.Size(100, 19)
    Me.lblProxyPort.TabIndex = 4
    Me.lblProxyPort.Text = "Port (optional):"
    '
    'txtProxyHost
    '
    Me.txtProxyHost.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtProxyHost.Location = New System.Drawing.Point(175, 48)
    Me.txtProxyHost.Name = "txtProxyHost"
    Me.txtProxyHost.Size = New System.Drawing.Size(150, 22)
    Me.txtProxyHost.TabIndex = 3
    '
    'lblProxyHost
    '
    Me.lblProxyHost.AutoSize = True
    Me.lblProxyHost.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblProxyHost.Location = New System.Drawing.Point(171, 26)
    Me.lblProxyHost.Name = "lblProxyHost"
    Me.lblProxyHost.Size = New System.Drawing.Size(41, 19)
    Me.lblProxyHost.TabIndex = 2
    Me.lblProxyHost.Text = "Host:"
    '
    'cmbProxyProtocol
    '
    Me.cmbProxyProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.cmbProxyProtocol.Font = New System.Drawing.Font("Arial", 9.5!)
    Me.cmbProxyProtocol.FormattingEnabled = True
    Me.cmbProxyProtocol.ItemHeight = 16
    Me.cmbProxyProtocol.Location = New System.Drawing.Point(15, 48)
    Me.cmbProxyProtocol.MaxDropDownItems = 4
    Me.cmbProxyProtocol.Name = "cmbProxyProtocol"
    Me.cmbProxyProtocol.Size = New System.Drawing.Size(150, 24)
    Me.cmbProxyProtocol.TabIndex = 1
    '
    'btnSetProxy
    '
    Me.btnSetProxy.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.btnSetProxy.Location = New System.Drawing.Point(227, 98)
    Me.btnSetProxy.Name = "btnSetProxy"
    Me.btnSetProxy.Size = New System.Drawing.Size(100, 24)
    Me.btnSetProxy.TabIndex = 13
    Me.btnSetProxy.Text = "Set &Proxy"
    Me.btnSetProxy.UseVisualStyleBackColor = True
    '
    'txtProxyPassword
    '
    Me.txtProxyPassword.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtProxyPassword.Location = New System.Drawing.Point(655, 48)
    Me.txtProxyPassword.Name = "txtProxyPassword"
    Me.txtProxyPassword.Size = New System.Drawing.Size(150, 22)
    Me.txtProxyPassword.TabIndex = 9
    Me.txtProxyPassword.UseSystemPasswordChar = True
    '
    'lblProxyPassword
    '
    Me.lblProxyPassword.AutoSize = True
    Me.lblProxyPassword.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblProxyPassword.Location = New System.Drawing.Point(651, 26)
    Me.lblProxyPassword.Name = "lblProxyPassword"
    Me.lblProxyPassword.Size = New System.Drawing.Size(134, 19)
    Me.lblProxyPassword.TabIndex = 8
    Me.lblProxyPassword.Text = "Password (optional):"
    '
    'txtProxyUserName
    '
    Me.txtProxyUserName.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtProxyUserName.Location = New System.Drawing.Point(495, 48)
    Me.txtProxyUserName.Name = "txtProxyUserName"
    Me.txtProxyUserName.Size = New System.Drawing.Size(150, 22)
    Me.txtProxyUserName.TabIndex = 7
    '
    'lblProxyUserName
    '
    Me.lblProxyUserName.AutoSize = True
    Me.lblProxyUserName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblProxyUserName.Location = New System.Drawing.Point(491, 26)
    Me.lblProxyUserName.Name = "lblProxyUserName"
    Me.lblProxyUserName.Size = New System.Drawing.Size(139, 19)
    Me.lblProxyUserName.TabIndex = 6
    Me.lblProxyUserName.Text = "User name (optional):"
    '
    'lblProxyProtocol
    '
    Me.lblProxyProtocol.AutoSize = True
    Me.lblProxyProtocol.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblProxyProtocol.Location = New System.Drawing.Point(11, 26)
    Me.lblProxyProtocol.Name = "lblProxyProtocol"
    Me.lblProxyProtocol.Size = New System.Drawing.Size(64, 19)
    Me.lblProxyProtocol.TabIndex = 0
    Me.lblProxyProtocol.Text = "Protocol:"
    '
    'grbFilesToDownload
    '
    Me.grbFilesToDownload.Controls.Add(Me.lnlUpgradeToProEdition)
    Me.grbFilesToDownload.Controls.Add(Me.lblFreeEditionLimitations)
    Me.grbFilesToDownload.Controls.Add(Me.btnClearFiles)
    Me.grbFilesToDownload.Controls.Add(Me.btnAddFile)
    Me.grbFilesToDownload.Controls.Add(Me.txtFilePassword)
    Me.grbFilesToDownload.Controls.Add(Me.lblFilePassword)
    Me.grbFilesToDownload.Controls.Add(Me.txtFileUserName)
    Me.grbFilesToDownload.Controls.Add(Me.lblFileUserName)
    Me.grbFilesToDownload.Controls.Add(Me.txtFileURL)
    Me.grbFilesToDownload.Controls.Add(Me.lblFileURL)
    Me.grbFilesToDownload.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.grbFilesToDownload.Location = New System.Drawing.Point(12, 470)
    Me.grbFilesToDownload.Name = "grbFilesToDownload"
    Me.grbFilesToDownload.Size = New System.Drawing.Size(950, 129)
    Me.grbFilesToDownload.TabIndex = 2
    Me.grbFilesToDownload.TabStop = False
    Me.grbFilesToDownload.Text = "Files to download"
    '
    'lnlUpgradeToProEdition
    '
    Me.lnlUpgradeToProEdition.ActiveLinkColor = System.Drawing.Color.Blue
    Me.lnlUpgradeToProEdition.AutoSize = True
    Me.lnlUpgradeToProEdition.Font = New System.Drawing.Font("Times New Roman", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lnlUpgradeToProEdition.Location = New System.Drawing.Point(11, 102)
    Me.lnlUpgradeToProEdition.Name = "lnlUpgradeToProEdition"
    Me.lnlUpgradeToProEdition.Size = New System.Drawing.Size(783, 15)
    Me.lnlUpgradeToProEdition.TabIndex = 9
    Me.lnlUpgradeToProEdition.TabStop = True
    Me.lnlUpgradeToProEdition.Text = "* Upgrade to Professional Edition to acquire unlimited HTTP, HTTPS, FTP and Secur" & _
        "e FTP/FTPS (implicit and explicit) network protocols support."
    Me.lnlUpgradeToProEdition.VisitedLinkColor = System.Drawing.Color.Blue
    '
    'lblFreeEditionLimitations
    '
    Me.lblFreeEditionLimitations.AutoSize = True
    Me.lblFreeEditionLimitations.Font = New System.Drawing.Font("Times New Roman", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblFreeEditionLimitations.Location = New System.Drawing.Point(11, 84)
    Me.lblFreeEditionLimitations.Name = "lblFreeEditionLimitations"
    Me.lblFreeEditionLimitations.Size = New System.Drawing.Size(545, 15)
    Me.lblFreeEditionLimitations.TabIndex = 8
    Me.lblFreeEditionLimitations.Text = "* Free Edition limitations: HTTP protocol only, 100 MB maximum individual file si" & _
        "ze, 10 files maximum."
    '
    'btnClearFiles
    '
    Me.btnClearFiles.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.btnClearFiles.Location = New System.Drawing.Point(812, 47)
    Me.btnClearFiles.Name = "btnClearFiles"
    Me.btnClearFiles.Size = New System.Drawing.Size(100, 24)
    Me.btnClearFiles.TabIndex = 7
    Me.btnClearFiles.Text = "&Clear Files"
    Me.btnClearFiles.UseVisualStyleBackColor = True
    '
    'btnAddFile
    '
    Me.btnAddFile.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.btnAddFile.Location = New System.Drawing.Point(699, 47)
    Me.btnAddFile.Name = "btnAddFile"
    Me.btnAddFile.Size = New System.Drawing.Size(100, 24)
    Me.btnAddFile.TabIndex = 6
    Me.btnAddFile.Text = "&Add File"
    Me.btnAddFile.UseVisualStyleBackColor = True
    '
    'txtFilePassword
    '
    Me.txtFilePassword.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtFilePassword.Location = New System.Drawing.Point(535, 48)
    Me.txtFilePassword.Name = "txtFilePassword"
    Me.txtFilePassword.Size = New System.Drawing.Size(150, 22)
    Me.txtFilePassword.TabIndex = 5
    Me.txtFilePassword.UseSystemPasswordChar = True
    '
    'lblFilePassword
    '
    Me.lblFilePassword.AutoSize = True
    Me.lblFilePassword.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblFilePassword.Location = New System.Drawing.Point(531, 26)
    Me.lblFilePassword.Name = "lblFilePassword"
    Me.lblFilePassword.Size = New System.Drawing.Size(134, 19)
    Me.lblFilePassword.TabIndex = 4
    Me.lblFilePassword.Text = "Password (optional):"
    '
    'txtFileUserName
    '
    Me.txtFileUserName.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtFileUserName.Location = New System.Drawing.Point(375, 48)
    Me.txtFileUserName.Name = "txtFileUserName"
    Me.txtFileUserName.Size = New System.Drawing.Size(150, 22)
    Me.txtFileUserName.TabIndex = 3
    '
    'lblFileUserName
    '
    Me.lblFileUserName.AutoSize = True
    Me.lblFileUserName.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblFileUserName.Location = New System.Drawing.Point(371, 26)
    Me.lblFileUserName.Name = "lblFileUserName"
    Me.lblFileUserName.Size = New System.Drawing.Size(139, 19)
    Me.lblFileUserName.TabIndex = 2
    Me.lblFileUserName.Text = "User name (optional):"
    '
    'txtFileURL
    '
    Me.txtFileURL.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.txtFileURL.Location = New System.Drawing.Point(15, 48)
    Me.txtFileURL.Name = "txtFileURL"
    Me.txtFileURL.Size = New System.Drawing.Size(350, 22)
    Me.txtFileURL.TabIndex = 1
    '
    'lblFileURL
    '
    Me.lblFileURL.AutoSize = True
    Me.lblFileURL.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblFileURL.Location = New System.Drawing.Point(11, 26)
    Me.lblFileURL.Name = "lblFileURL"
    Me.lblFileURL.Size = New System.Drawing.Size(68, 19)
    Me.lblFileURL.TabIndex = 0
    Me.lblFileURL.Text = "File URL:"
    '
    'grbColumnsAndProgressBar
    '
    Me.grbColumnsAndProgressBar.Controls.Add(Me.chbShowProgressBar)
    Me.grbColumnsAndProgressBar.Controls.Add(Me.btnColumnDown)
    Me.grbColumnsAndProgressBar.Controls.Add(Me.btnColumnUp)
    Me.grbColumnsAndProgressBar.Controls.Add(Me.btnColumnSet)
    Me.grbColumnsAndProgressBar.Controls.Add(Me.btnColumnRemove)
    Me.grbColumnsAndProgressBar.Controls.Add(Me.lbCurrentColumns)
    Me.grbColumnsAndProgressBar.Controls.Add(Me.lbAvailableColumns)
    Me.grbColumnsAndProgressBar.Controls.Add(Me.lblCurrentColumns)
    Me.grbColumnsAndProgressBar.Controls.Add(Me.lblAvailableColumns)
    Me.grbColumnsAndProgressBar.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.grbColumnsAndProgressBar.Location = New System.Drawing.Point(12, 291)
    Me.grbColumnsAndProgressBar.Name = "grbColumnsAndProgressBar"
    Me.grbColumnsAndProgressBar.Size = New System.Drawing.Size(950, 160)
    Me.grbColumnsAndProgressBar.TabIndex = 1
    Me.grbColumnsAndProgressBar.TabStop = False
    Me.grbColumnsAndProgressBar.Text = "Columns and progress bar"
    '
    'chbShowProgressBar
    '
    Me.chbShowProgressBar.AutoSize = True
    Me.chbShowProgressBar.Checked = True
    Me.chbShowProgressBar.CheckState = System.Windows.Forms.CheckState.Checked
    Me.chbShowProgressBar.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.chbShowProgressBar.Location = New System.Drawing.Point(519, 121)
    Me.chbShowProgressBar.Name = "chbShowProgressBar"
    Me.chbShowProgressBar.Size = New System.Drawing.Size(143, 23)
    Me.chbShowProgressBar.TabIndex = 8
    Me.chbShowProgressBar.Text = "S&how progress bar"
    Me.chbShowProgressBar.UseVisualStyleBackColor = True
    '
    'btnColumnDown
    '
    Me.btnColumnDown.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.btnColumnDown.Location = New System.Drawing.Point(514, 78)
    Me.btnColumnDown.Name = "btnColumnDown"
    Me.btnColumnDown.Size = New System.Drawing.Size(80, 24)
    Me.btnColumnDown.TabIndex = 7
    Me.btnColumnDown.Text = "D&own"
    Me.btnColumnDown.UseVisualStyleBackColor = True
    '
    'btnColumnUp
    '
    Me.btnColumnUp.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.btnColumnUp.Location = New System.Drawing.Point(514, 48)
    Me.btnColumnUp.Name = "btnColumnUp"
    Me.btnColumnUp.Size = New System.Drawing.Size(80, 24)
    Me.btnColumnUp.TabIndex = 6
    Me.btnColumnUp.Text = "&Up"
    Me.btnColumnUp.UseVisualStyleBackColor = True
    '
    'btnColumnSet
    '
    Me.btnColumnSet.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.btnColumnSet.Location = New System.Drawing.Point(229, 69)
    Me.btnColumnSet.Name = "btnColumnSet"
    Me.btnColumnSet.Size = New System.Drawing.Size(57, 24)
    Me.btnColumnSet.TabIndex = 2
    Me.btnColumnSet.Text = "&>>"
    Me.btnColumnSet.UseVisualStyleBackColor = True
    '
    'btnColumnRemove
    '
    Me.btnColumnRemove.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.btnColumnRemove.Location = New System.Drawing.Point(229, 103)
    Me.btnColumnRemove.Name = "btnColumnRemove"
    Me.btnColumnRemove.Size = New System.Drawing.Size(57, 24)
    Me.btnColumnRemove.TabIndex = 3
    Me.btnColumnRemove.Text = "&<<"
    Me.btnColumnRemove.UseVisualStyleBackColor = True
    '
    'lbCurrentColumns
    '
    Me.lbCurrentColumns.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lbCurrentColumns.FormattingEnabled = True
    Me.lbCurrentColumns.ItemHeight = 16
    Me.lbCurrentColumns.Location = New System.Drawing.Point(300, 48)
    Me.lbCurrentColumns.Name = "lbCurrentColumns"
    Me.lbCurrentColumns.Size = New System.Drawing.Size(200, 100)
    Me.lbCurrentColumns.TabIndex = 5
    '
    'lbAvailableColumns
    '
    Me.lbAvailableColumns.Font = New System.Drawing.Font("Arial", 9.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lbAvailableColumns.FormattingEnabled = True
    Me.lbAvailableColumns.ItemHeight = 16
    Me.lbAvailableColumns.Location = New System.Drawing.Point(15, 48)
    Me.lbAvailableColumns.Name = "lbAvailableColumns"
    Me.lbAvailableColumns.Size = New System.Drawing.Size(200, 100)
    Me.lbAvailableColumns.TabIndex = 1
    '
    'lblCurrentColumns
    '
    Me.lblCurrentColumns.AutoSize = True
    Me.lblCurrentColumns.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblCurrentColumns.Location = New System.Drawing.Point(296, 26)
    Me.lblCurrentColumns.Name = "lblCurrentColumns"
    Me.lblCurrentColumns.Size = New System.Drawing.Size(111, 19)
    Me.lblCurrentColumns.TabIndex = 4
    Me.lblCurrentColumns.Text = "Current columns:"
    '
    'lblAvailableColumns
    '
    Me.lblAvailableColumns.AutoSize = True
    Me.lblAvailableColumns.Font = New System.Drawing.Font("Times New Roman", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
    Me.lblAvailableColumns.Location = New System.Drawing.Point(11, 26)
    Me.lblAvailableColumns.Name = "lblAvailableColumns"
    Me.lblAvailableColumns.Size = New System.Drawing.Size(121, 19)
    Me.lblAvailableColumns.TabIndex = 0
    Me.lblAvailableColumns.Text = "Available columns:"
    '
    'DownloadX
    '
    Me.DownloadX.Location = New System.Drawing.Point(12, 12)
    Me.DownloadX.Name = "DownloadX"
    Me.DownloadX.OcxState = CType(resources.GetObject("DownloadX.OcxState"), System.Windows.Forms.AxHost.State)
    Me.DownloadX.Size = New System.Drawing.Size(950, 260)
    Me.DownloadX.TabIndex = 0
    '
    'Form1
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(974, 846)
    Me.Controls.Add(Me.DownloadX)
    Me.Controls.Add(Me.grbDownload)
    Me.Controls.Add(Me.grbProxySettings)
    Me.Controls.Add(Me.grbFilesToDownload)
    Me.Controls.Add(Me.grbColumnsAndProgressBar)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
    Me.MaximizeBox = False
    Me.Name = "Form1"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "DownloadX Free Edition Demo"
    Me.grbDownload.ResumeLayout(False)
    Me.grbProxySettings.ResumeLayout(False)
    Me.grbProxySettings.PerformLayout()
    Me.grbFilesToDownload.ResumeLayout(False)
    Me.grbFilesToDownload.PerformLayout()
    Me.grbColumnsAndProgressBar.ResumeLayout(False)
    Me.grbColumnsAndProgressBar.PerformLayout()
    CType(Me.DownloadX, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)

  End Sub
  Private WithEvents grbDownload As System.Windows.Forms.GroupBox
  Private WithEvents btnResumeDownload As System.Windows.Forms.Button
  Private WithEvents btnStopDownload As System.Windows.Forms.Button
  Private WithEvents btnDownload As System.Windows.Forms.Button
  Private WithEvents grbProxySettings As System.Windows.Forms.GroupBox
  Private WithEvents label1 As System.Windows.Forms.Label
  Private WithEvents lnlUpgradeToProEdition2 As System.Windows.Forms.LinkLabel
  Private WithEvents cmbProxyMethod As System.Windows.Forms.ComboBox
  Private WithEvents lblProxyMethod As System.Windows.Forms.Label
  Private WithEvents txtProxyPort As System.Windows.Forms.TextBox
  Private WithEvents lblProxyPort As System.Windows.Forms.Label
  Private WithEvents txtProxyHost As System.Windows.Forms.TextBox
  Private WithEvents lblProxyHost As System.Windows.Forms.Label
  Private WithEvents cmbProxyProtocol As System.Windows.Forms.ComboBox
  Private WithEvents btnSetProxy As System.Windows.Forms.Button
  Private WithEvents txtProxyPassword As System.Windows.Forms.TextBox
  Private WithEvents lblProxyPassword As System.Windows.Forms.Label
  Private WithEvents txtProxyUserName As System.Windows.Forms.TextBox
  Private WithEvents lblProxyUserName As System.Windows.Forms.Label
  Private WithEvents lblProxyProtocol As System.Windows.Forms.Label
  Private WithEvents grbFilesToDownload As System.Windows.Forms.GroupBox
  Private WithEvents lnlUpgradeToProEdition As System.Windows.Forms.LinkLabel
  Private WithEvents lblFreeEditionLimitations As System.Windows.Forms.Label
  Private WithEvents btnClearFiles As System.Windows.Forms.Button
  Private WithEvents btnAddFile As System.Windows.Forms.Button
  Private WithEvents txtFilePassword As System.Windows.Forms.TextBox
  Private WithEvents lblFilePassword As System.Windows.Forms.Label
  Private WithEvents txtFileUserName As System.Windows.Forms.TextBox
  Private WithEvents lblFileUserName As System.Windows.Forms.Label
  Private WithEvents txtFileURL As System.Windows.Forms.TextBox
  Private WithEvents lblFileURL As System.Windows.Forms.Label
  Private WithEvents grbColumnsAndProgressBar As System.Windows.Forms.GroupBox
  Private WithEvents chbShowProgressBar As System.Windows.Forms.CheckBox
  Private WithEvents btnColumnDown As System.Windows.Forms.Button
  Private WithEvents btnColumnUp As System.Windows.Forms.Button
  Private WithEvents btnColumnSet As System.Windows.Forms.Button
  Private WithEvents btnColumnRemove As System.Windows.Forms.Button
  Private WithEvents lbCurrentColumns As System.Windows.Forms.ListBox
  Private WithEvents lbAvailableColumns As System.Windows.Forms.ListBox
  Private WithEvents lblCurrentColumns As System.Windows.Forms.Label
  Private WithEvents lblAvailableColumns As System.Windows.Forms.Label
  Friend WithEvents DownloadX As AxDownloadXFreeLib.AxDownloadX

End Class
