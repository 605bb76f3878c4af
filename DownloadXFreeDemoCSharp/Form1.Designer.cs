namespace DownloadXFreeDemo_CSharp
{
    partial class Form1
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(Form1));
            this.grbColumnsAndProgressBar = new System.Windows.Forms.GroupBox();
            this.chbShowProgressBar = new System.Windows.Forms.CheckBox();
            this.btnColumnDown = new System.Windows.Forms.Button();
            this.btnColumnUp = new System.Windows.Forms.Button();
            this.btnColumnSet = new System.Windows.Forms.Button();
            this.btnColumnRemove = new System.Windows.Forms.Button();
            this.lbCurrentColumns = new System.Windows.Forms.ListBox();
            this.lbAvailableColumns = new System.Windows.Forms.ListBox();
            this.lblCurrentColumns = new System.Windows.Forms.Label();
            this.lblAvailableColumns = new System.Windows.Forms.Label();
            this.grbFilesToDownload = new System.Windows.Forms.GroupBox();
            this.lnlUpgradeToProEdition = new System.Windows.Forms.LinkLabel();
            this.lblFreeEditionLimitations = new System.Windows.Forms.Label();
            this.btnClearFiles = new System.Windows.Forms.Button();
            this.btnAddFile = new System.Windows.Forms.Button();
            this.txtFilePassword = new System.Windows.Forms.TextBox();
            this.lblFilePassword = new System.Windows.Forms.Label();
            this.txtFileUserName = new System.Windows.Forms.TextBox();
            this.lblFileUserName = new System.Windows.Forms.Label();
            this.txtFileURL = new System.Windows.Forms.TextBox();
            this.lblFileURL = new System.Windows.Forms.Label();
            this.grbProxySettings = new System.Windows.Forms.GroupBox();
            this.label1 = new System.Windows.Forms.Label();
            this.lnlUpgradeToProEdition2 = new System.Windows.Forms.LinkLabel();
            this.cmbProxyMethod = new System.Windows.Forms.ComboBox();
            this.lblProxyMethod = new System.Windows.Forms.Label();
            this.txtProxyPort = new System.Windows.Forms.TextBox();
            this.lblProxyPort = new System.Windows.Forms.Label();
            this.txtProxyHost = new System.Windows.Forms.TextBox();
            this.lblProxyHost = new System.Windows.Forms.Label();
            this.cmbProxyProtocol = new System.Windows.Forms.ComboBox();
            this.btnSetProxy = new System.Windows.Forms.Button();
            this.txtProxyPassword = new System.Windows.Forms.TextBox();
            this.lblProxyPassword = new System.Windows.Forms.Label();
            this.txtProxyUserName = new System.Windows.Forms.TextBox();
            this.lblProxyUserName = new System.Windows.Forms.Label();
            this.lblProxyProtocol = new System.Windows.Forms.Label();
            this.grbDownload = new System.Windows.Forms.GroupBox();
            this.btnResumeDownload = new System.Windows.Forms.Button();
            this.btnStopDownload = new System.Windows.Forms.Button();
            this.btnDownload = new System.Windows.Forms.Button();
            this.DownloadX = new AxDownloadXFreeLib.AxDownloadX();
            this.grbColumnsAndProgressBar.SuspendLayout();
            this.grbFilesToDownload.SuspendLayout();
            this.grbProxySettings.SuspendLayout();
            this.grbDownload.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.DownloadX)).BeginInit();
            this.SuspendLayout();
            // 
            // grbColumnsAndProgressBar
            // 
            this.grbColumnsAndProgressBar.Controls.Add(this.chbShowProgressBar);
            this.grbColumnsAndProgressBar.Controls.Add(this.btnColumnDown);
            this.grbColumnsAndProgressBar.Controls.Add(this.btnColumnUp);
            this.grbColumnsAndProgressBar.Controls.Add(this.btnColumnSet);
            this.grbColumnsAndProgressBar.Controls.Add(this.btnColumnRemove);
            this.grbColumnsAndProgressBar.Controls.Add(this.lbCurrentColumns);
            this.grbColumnsAndProgressBar.Controls.Add(this.lbAvailableColumns);
            this.grbColumnsAndProgressBar.Controls.Add(this.lblCurrentColumns);
            this.grbColumnsAndProgressBar.Controls.Add(this.lblAvailableColumns);
            this.grbColumnsAndProgressBar.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.grbColumnsAndProgressBar.Location = new System.Drawing.Point(12, 291);
            this.grbColumnsAndProgressBar.Name = "grbColumnsAndProgressBar";
            this.grbColumnsAndProgressBar.Size = new System.Drawing.Size(950, 160);
            this.grbColumnsAndProgressBar.TabIndex = 1;
            this.grbColumnsAndProgressBar.TabStop = false;
            this.grbColumnsAndProgressBar.Text = "Columns and progress bar";
            // 
            // chbShowProgressBar
            // 
            this.chbShowProgressBar.AutoSize = true;
            this.chbShowProgressBar.Checked = true;
            this.chbShowProgressBar.CheckState = System.Windows.Forms.CheckState.Checked;
            this.chbShowProgressBar.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.chbShowProgressBar.Location = new System.Drawing.Point(519, 121);
            this.chbShowProgressBar.Name = "chbShowProgressBar";
            this.chbShowProgressBar.Size = new System.Drawing.Size(143, 23);
            this.chbShowProgressBar.TabIndex = 8;
            this.chbShowProgressBar.Text = "S&how progress bar";
            this.chbShowProgressBar.UseVisualStyleBackColor = true;
            this.chbShowProgressBar.Click += new System.EventHandler(this.chbShowProgressBar_Click);
            // 
            // btnColumnDown
            // 
            this.btnColumnDown.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnColumnDown.Location = new System.Drawing.Point(514, 78);
            this.btnColumnDown.Name = "btnColumnDown";
            this.btnColumnDown.Size = new System.Drawing.Size(80, 24);
            this.btnColumnDown.TabIndex = 7;
            this.btnColumnDown.Text = "D&own";
            this.btnColumnDown.UseVisualStyleBackColor = true;
            this.btnColumnDown.Click += new System.EventHandler(this.btnColumnDown_Click);
            // 
            // btnColumnUp
            // 
            this.btnColumnUp.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnColumnUp.Location = new System.Drawing.Point(514, 48);
            this.btnColumnUp.Name = "btnColumnUp";
            this.btnColumnUp.Size = new System.Drawing.Size(80, 24);
            this.btnColumnUp.TabIndex = 6;
            this.btnColumnUp.Text = "&Up";
            this.btnColumnUp.UseVisualStyleBackColor = true;
            this.btnColumnUp.Click += new System.EventHandler(this.btnColumnUp_Click);
            // 
            // btnColumnSet
            // 
            this.btnColumnSet.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnColumnSet.Location = new System.Drawing.Point(229, 69);
            this.btnColumnSet.Name = "btnColumnSet";
            this.btnColumnSet.Size = new System.Drawing.Size(57, 24);
            this.btnColumnSet.TabIndex = 2;
            this.btnColumnSet.Text = "&>>";
            this.btnColumnSet.UseVisualStyleBackColor = true;
            this.btnColumnSet.Click += new System.EventHandler(this.btnColumnSet_Click);
            // 
            // btnColumnRemove
            // 
            this.btnColumnRemove.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnColumnRemove.Location = new System.Drawing.Point(229, 103);
            this.btnColumnRemove.Name = "btnColumnRemove";
            this.btnColumnRemove.Size = new System.Drawing.Size(57, 24);
            this.btnColumnRemove.TabIndex = 3;
            this.btnColumnRemove.Text = "&<<";
            this.btnColumnRemove.UseVisualStyleBackColor = true;
            this.btnColumnRemove.Click += new System.EventHandler(this.btnColumnRemove_Click);
            // 
            // lbCurrentColumns
            // 
            this.lbCurrentColumns.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lbCurrentColumns.FormattingEnabled = true;
            this.lbCurrentColumns.ItemHeight = 16;
            this.lbCurrentColumns.Location = new System.Drawing.Point(300, 48);
            this.lbCurrentColumns.Name = "lbCurrentColumns";
            this.lbCurrentColumns.Size = new System.Drawing.Size(200, 100);
            this.lbCurrentColumns.TabIndex = 5;
            // 
            // lbAvailableColumns
            // 
            this.lbAvailableColumns.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lbAvailableColumns.FormattingEnabled = true;
            this.lbAvailableColumns.ItemHeight = 16;
            this.lbAvailableColumns.Location = new System.Drawing.Point(15, 48);
            this.lbAvailableColumns.Name = "lbAvailableColumns";
            this.lbAvailableColumns.Size = new System.Drawing.Size(200, 100);
            this.lbAvailableColumns.TabIndex = 1;
            // 
            // lblCurrentColumns
            // 
            this.lblCurrentColumns.AutoSize = true;
            this.lblCurrentColumns.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblCurrentColumns.Location = new System.Drawing.Point(296, 26);
            this.lblCurrentColumns.Name = "lblCurrentColumns";
            this.lblCurrentColumns.Size = new System.Drawing.Size(111, 19);
            this.lblCurrentColumns.TabIndex = 4;
            this.lblCurrentColumns.Text = "Current columns:";
            // 
            // lblAvailableColumns
            // 
            this.lblAvailableColumns.AutoSize = true;
            this.lblAvailableColumns.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblAvailableColumns.Location = new System.Drawing.Point(11, 26);
            this.lblAvailableColumns.Name = "lblAvailableColumns";
            this.lblAvailableColumns.Size = new System.Drawing.Size(121, 19);
            this.lblAvailableColumns.TabIndex = 0;
            this.lblAvailableColumns.Text = "Available columns:";
            // 
            // grbFilesToDownload
            // 
            this.grbFilesToDownload.Controls.Add(this.lnlUpgradeToProEdition);
            this.grbFilesToDownload.Controls.Add(this.lblFreeEditionLimitations);
            this.grbFilesToDownload.Controls.Add(this.btnClearFiles);
            this.grbFilesToDownload.Controls.Add(this.btnAddFile);
            this.grbFilesToDownload.Controls.Add(this.txtFilePassword);
            this.grbFilesToDownload.Controls.Add(this.lblFilePassword);
            this.grbFilesToDownload.Controls.Add(this.txtFileUserName);
            this.grbFilesToDownload.Controls.Add(this.lblFileUserName);
            this.grbFilesToDownload.Controls.Add(this.txtFileURL);
            this.grbFilesToDownload.Controls.Add(this.lblFileURL);
            this.grbFilesToDownload.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.grbFilesToDownload.Location = new System.Drawing.Point(12, 470);
            this.grbFilesToDownload.Name = "grbFilesToDownload";
            this.grbFilesToDownload.Size = new System.Drawing.Size(950, 129);
            this.grbFilesToDownload.TabIndex = 2;
            this.grbFilesToDownload.TabStop = false;
            this.grbFilesToDownload.Text = "Files to download";
            // 
            // lnlUpgradeToProEdition
            // 
            this.lnlUpgradeToProEdition.ActiveLinkColor = System.Drawing.Color.Blue;
            this.lnlUpgradeToProEdition.AutoSize = true;
            this.lnlUpgradeToProEdition.Font = new System.Drawing.Font("Times New Roman", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lnlUpgradeToProEdition.Location = new System.Drawing.Point(11, 102);
            this.lnlUpgradeToProEdition.Name = "lnlUpgradeToProEdition";
            this.lnlUpgradeToProEdition.Size = new System.Drawing.Size(783, 15);
            this.lnlUpgradeToProEdition.TabIndex = 9;
            this.lnlUpgradeToProEdition.TabStop = true;
            this.lnlUpgradeToProEdition.Text = "* Upgrade to Professional Edition to acquire unlimited HTTP, HTTPS, FTP and Secur" +
                "e FTP/FTPS (implicit and explicit) network protocols support.";
            this.lnlUpgradeToProEdition.VisitedLinkColor = System.Drawing.Color.Blue;
            this.lnlUpgradeToProEdition.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnlUpgradeToProEdition_LinkClicked);
            // 
            // lblFreeEditionLimitations
            // 
            this.lblFreeEditionLimitations.AutoSize = true;
            this.lblFreeEditionLimitations.Font = new System.Drawing.Font("Times New Roman", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblFreeEditionLimitations.Location = new System.Drawing.Point(11, 84);
            this.lblFreeEditionLimitations.Name = "lblFreeEditionLimitations";
            this.lblFreeEditionLimitations.Size = new System.Drawing.Size(545, 15);
            this.lblFreeEditionLimitations.TabIndex = 8;
            this.lblFreeEditionLimitations.Text = "* Free Edition limitations: HTTP protocol only, 100 MB maximum individual file si" +
                "ze, 10 files maximum.";
            // 
            // btnClearFiles
            // 
            this.btnClearFiles.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnClearFiles.Location = new System.Drawing.Point(812, 47);
            this.btnClearFiles.Name = "btnClearFiles";
            this.btnClearFiles.Size = new System.Drawing.Size(100, 24);
            this.btnClearFiles.TabIndex = 7;
            this.btnClearFiles.Text = "&Clear Files";
            this.btnClearFiles.UseVisualStyleBackColor = true;
            this.btnClearFiles.Click += new System.EventHandler(this.btnClearFiles_Click);
            // 
            // btnAddFile
            // 
            this.btnAddFile.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnAddFile.Location = new System.Drawing.Point(699, 47);
            this.btnAddFile.Name = "btnAddFile";
            this.btnAddFile.Size = new System.Drawing.Size(100, 24);
            this.btnAddFile.TabIndex = 6;
            this.btnAddFile.Text = "&Add File";
            this.btnAddFile.UseVisualStyleBackColor = true;
            this.btnAddFile.Click += new System.EventHandler(this.btnAddFile_Click);
            // 
            // txtFilePassword
            // 
            this.txtFilePassword.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.txtFilePassword.Location = new System.Drawing.Point(535, 48);
            this.txtFilePassword.Name = "txtFilePassword";
            this.txtFilePassword.Size = new System.Drawing.Size(150, 22);
            this.txtFilePassword.TabIndex = 5;
            this.txtFilePassword.UseSystemPasswordChar = true;
            // 
            // lblFilePassword
            // 
            this.lblFilePassword.AutoSize = true;
            this.lblFilePassword.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblFilePassword.Location = new System.Drawing.Point(531, 26);
            this.lblFilePassword.Name = "lblFilePassword";
            this.lblFilePassword.Size = new System.Drawing.Size(134, 19);
            this.lblFilePassword.TabIndex = 4;
            this.lblFilePassword.Text = "Password (optional):";
            // 
            // txtFileUserName
            // 
            this.txtFileUserName.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.txtFileUserName.Location = new System.Drawing.Point(375, 48);
            this.txtFileUserName.Name = "txtFileUserName";
            this.txtFileUserName.Size = new System.Drawing.Size(150, 22);
            this.txtFileUserName.TabIndex = 3;
            // 
            // lblFileUserName
            // 
            this.lblFileUserName.AutoSize = true;
            this.lblFileUserName.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblFileUserName.Location = new System.Drawing.Point(371, 26);
            this.lblFileUserName.Name = "lblFileUserName";
            this.lblFileUserName.Size = new System.Drawing.Size(139, 19);
            this.lblFileUserName.TabIndex = 2;
            this.lblFileUserName.Text = "User name (optional):";
            // 
            // txtFileURL
            // 
            this.txtFileURL.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.txtFileURL.Location = new System.Drawing.Point(15, 48);
            this.txtFileURL.Name = "txtFileURL";
            this.txtFileURL.Size = new System.Drawing.Size(350, 22);
            this.txtFileURL.TabIndex = 1;
            // 
            // lblFileURL
            // 
            this.lblFileURL.AutoSize = true;
            this.lblFileURL.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblFileURL.Location = new System.Drawing.Point(11, 26);
            this.lblFileURL.Name = "lblFileURL";
            this.lblFileURL.Size = new System.Drawing.Size(68, 19);
            this.lblFileURL.TabIndex = 0;
            this.lblFileURL.Text = "File URL:";
            // 
            // grbProxySettings
            // 
            this.grbProxySettings.Controls.Add(this.label1);
            this.grbProxySettings.Controls.Add(this.lnlUpgradeToProEdition2);
            this.grbProxySettings.Controls.Add(this.cmbProxyMethod);
            this.grbProxySettings.Controls.Add(this.lblProxyMethod);
            this.grbProxySettings.Controls.Add(this.txtProxyPort);
            this.grbProxySettings.Controls.Add(this.lblProxyPort);
            this.grbProxySettings.Controls.Add(this.txtProxyHost);
            this.grbProxySettings.Controls.Add(this.lblProxyHost);
            this.grbProxySettings.Controls.Add(this.cmbProxyProtocol);
            this.grbProxySettings.Controls.Add(this.btnSetProxy);
            this.grbProxySettings.Controls.Add(this.txtProxyPassword);
            this.grbProxySettings.Controls.Add(this.lblProxyPassword);
            this.grbProxySettings.Controls.Add(this.txtProxyUserName);
            this.grbProxySettings.Controls.Add(this.lblProxyUserName);
            this.grbProxySettings.Controls.Add(this.lblProxyProtocol);
            this.grbProxySettings.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.grbProxySettings.Location = new System.Drawing.Point(12, 618);
            this.grbProxySettings.Name = "grbProxySettings";
            this.grbProxySettings.Size = new System.Drawing.Size(950, 133);
            this.grbProxySettings.TabIndex = 3;
            this.grbProxySettings.TabStop = false;
            this.grbProxySettings.Text = "Proxy settings";
            // 
            // label1
            // 
            this.label1.AutoSize = true;
            this.label1.Font = new System.Drawing.Font("Times New Roman", 9.5F, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.label1.Location = new System.Drawing.Point(172, 73);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(589, 15);
            this.label1.TabIndex = 10;
            this.label1.Text = "* The default proxy settings in DownloadX are taken from the proxy settings in Mi" +
                "crosoft Internet Explorer.";
            // 
            // lnlUpgradeToProEdition2
            // 
            this.lnlUpgradeToProEdition2.ActiveLinkColor = System.Drawing.Color.Blue;
            this.lnlUpgradeToProEdition2.AutoSize = true;
            this.lnlUpgradeToProEdition2.Font = new System.Drawing.Font("Times New Roman", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lnlUpgradeToProEdition2.Location = new System.Drawing.Point(369, 98);
            this.lnlUpgradeToProEdition2.Name = "lnlUpgradeToProEdition2";
            this.lnlUpgradeToProEdition2.Size = new System.Drawing.Size(514, 15);
            this.lnlUpgradeToProEdition2.TabIndex = 14;
            this.lnlUpgradeToProEdition2.TabStop = true;
            this.lnlUpgradeToProEdition2.Text = "* Upgrade to Professional Edition to acquire HTTPS, FTP and Secure FTP/FTPS prox" +
                "y support.";
            this.lnlUpgradeToProEdition2.VisitedLinkColor = System.Drawing.Color.Blue;
            this.lnlUpgradeToProEdition2.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.lnlUpgradeToProEdition_LinkClicked);
            // 
            // cmbProxyMethod
            // 
            this.cmbProxyMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbProxyMethod.Font = new System.Drawing.Font("Arial", 9.5F);
            this.cmbProxyMethod.FormattingEnabled = true;
            this.cmbProxyMethod.ItemHeight = 16;
            this.cmbProxyMethod.Location = new System.Drawing.Point(14, 98);
            this.cmbProxyMethod.MaxDropDownItems = 4;
            this.cmbProxyMethod.Name = "cmbProxyMethod";
            this.cmbProxyMethod.Size = new System.Drawing.Size(199, 24);
            this.cmbProxyMethod.TabIndex = 12;
            // 
            // lblProxyMethod
            // 
            this.lblProxyMethod.AutoSize = true;
            this.lblProxyMethod.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblProxyMethod.Location = new System.Drawing.Point(10, 76);
            this.lblProxyMethod.Name = "lblProxyMethod";
            this.lblProxyMethod.Size = new System.Drawing.Size(60, 19);
            this.lblProxyMethod.TabIndex = 11;
            this.lblProxyMethod.Text = "Method:";
            // 
            // txtProxyPort
            // 
            this.txtProxyPort.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.txtProxyPort.Location = new System.Drawing.Point(335, 48);
            this.txtProxyPort.Name = "txtProxyPort";
            this.txtProxyPort.Size = new System.Drawing.Size(150, 22);
            this.txtProxyPort.TabIndex = 5;
            // 
            // lblProxyPort
            // 
            this.lblProxyPort.AutoSize = true;
            this.lblProxyPort.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblProxyPort.Location = new System.Drawing.Point(331, 26);
            this.lblProxyPort.Name = "lblProxyPort";
            this.lblProxyPort.Size = new System.Drawing.Size(100, 19);
            this.lblProxyPort.TabIndex = 4;
            this.lblProxyPort.Text = "Port (optional):";
            // 
            // txtProxyHost
            // 
            this.txtProxyHost.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.txtProxyHost.Location = new System.Drawing.Point(175, 48);
            this.txtProxyHost.Name = "txtProxyHost";
            this.txtProxyHost.Size = new System.Drawing.Size(150, 22);
            this.txtProxyHost.TabIndex = 3;
            // 
            // lblProxyHost
            // 
            this.lblProxyHost.AutoSize = true;
            this.lblProxyHost.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblProxyHost.Location = new System.Drawing.Point(171, 26);
            this.lblProxyHost.Name = "lblProxyHost";
            this.lblProxyHost.Size = new System.Drawing.Size(41, 19);
            this.lblProxyHost.TabIndex = 2;
            this.lblProxyHost.Text = "Host:";
            // 
            // cmbProxyProtocol
            // 
            this.cmbProxyProtocol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbProxyProtocol.Font = new System.Drawing.Font("Arial", 9.5F);
            this.cmbProxyProtocol.FormattingEnabled = true;
            this.cmbProxyProtocol.ItemHeight = 16;
            this.cmbProxyProtocol.Location = new System.Drawing.Point(15, 48);
            this.cmbProxyProtocol.MaxDropDownItems = 4;
            this.cmbProxyProtocol.Name = "cmbProxyProtocol";
            this.cmbProxyProtocol.Size = new System.Drawing.Size(150, 24);
            this.cmbProxyProtocol.TabIndex = 1;
            // 
            // btnSetProxy
            // 
            this.btnSetProxy.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnSetProxy.Location = new System.Drawing.Point(227, 98);
            this.btnSetProxy.Name = "btnSetProxy";
            this.btnSetProxy.Size = new System.Drawing.Size(100, 24);
            this.btnSetProxy.TabIndex = 13;
            this.btnSetProxy.Text = "Set &Proxy";
            this.btnSetProxy.UseVisualStyleBackColor = true;
            this.btnSetProxy.Click += new System.EventHandler(this.btnSetProxy_Click);
            // 
            // txtProxyPassword
            // 
            this.txtProxyPassword.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.txtProxyPassword.Location = new System.Drawing.Point(655, 48);
            this.txtProxyPassword.Name = "txtProxyPassword";
            this.txtProxyPassword.Size = new System.Drawing.Size(150, 22);
            this.txtProxyPassword.TabIndex = 9;
            this.txtProxyPassword.UseSystemPasswordChar = true;
            // 
            // lblProxyPassword
            // 
            this.lblProxyPassword.AutoSize = true;
            this.lblProxyPassword.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblProxyPassword.Location = new System.Drawing.Point(651, 26);
            this.lblProxyPassword.Name = "lblProxyPassword";
            this.lblProxyPassword.Size = new System.Drawing.Size(134, 19);
            this.lblProxyPassword.TabIndex = 8;
            this.lblProxyPassword.Text = "Password (optional):";
            // 
            // txtProxyUserName
            // 
            this.txtProxyUserName.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.txtProxyUserName.Location = new System.Drawing.Point(495, 48);
            this.txtProxyUserName.Name = "txtProxyUserName";
            this.txtProxyUserName.Size = new System.Drawing.Size(150, 22);
            this.txtProxyUserName.TabIndex = 7;
            // 
            // lblProxyUserName
            // 
            this.lblProxyUserName.AutoSize = true;
            this.lblProxyUserName.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblProxyUserName.Location = new System.Drawing.Point(491, 26);
            this.lblProxyUserName.Name = "lblProxyUserName";
            this.lblProxyUserName.Size = new System.Drawing.Size(139, 19);
            this.lblProxyUserName.TabIndex = 6;
            this.lblProxyUserName.Text = "User name (optional):";
            // 
            // lblProxyProtocol
            // 
            this.lblProxyProtocol.AutoSize = true;
            this.lblProxyProtocol.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.lblProxyProtocol.Location = new System.Drawing.Point(11, 26);
            this.lblProxyProtocol.Name = "lblProxyProtocol";
            this.lblProxyProtocol.Size = new System.Drawing.Size(64, 19);
            this.lblProxyProtocol.TabIndex = 0;
            this.lblProxyProtocol.Text = "Protocol:";
            // 
            // grbDownload
            // 
            this.grbDownload.Controls.Add(this.btnResumeDownload);
            this.grbDownload.Controls.Add(this.btnStopDownload);
            this.grbDownload.Controls.Add(this.btnDownload);
            this.grbDownload.Font = new System.Drawing.Font("Times New Roman", 12F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.grbDownload.Location = new System.Drawing.Point(12, 770);
            this.grbDownload.Name = "grbDownload";
            this.grbDownload.Size = new System.Drawing.Size(950, 64);
            this.grbDownload.TabIndex = 4;
            this.grbDownload.TabStop = false;
            this.grbDownload.Text = "Download";
            // 
            // btnResumeDownload
            // 
            this.btnResumeDownload.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnResumeDownload.Location = new System.Drawing.Point(440, 29);
            this.btnResumeDownload.Name = "btnResumeDownload";
            this.btnResumeDownload.Size = new System.Drawing.Size(200, 24);
            this.btnResumeDownload.TabIndex = 2;
            this.btnResumeDownload.Text = "&Resume Download";
            this.btnResumeDownload.UseVisualStyleBackColor = true;
            this.btnResumeDownload.Click += new System.EventHandler(this.btnResumeDownload_Click);
            // 
            // btnStopDownload
            // 
            this.btnStopDownload.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnStopDownload.Location = new System.Drawing.Point(227, 29);
            this.btnStopDownload.Name = "btnStopDownload";
            this.btnStopDownload.Size = new System.Drawing.Size(200, 24);
            this.btnStopDownload.TabIndex = 1;
            this.btnStopDownload.Text = "&Stop Download";
            this.btnStopDownload.UseVisualStyleBackColor = true;
            this.btnStopDownload.Click += new System.EventHandler(this.btnStopDownload_Click);
            // 
            // btnDownload
            // 
            this.btnDownload.Font = new System.Drawing.Font("Arial", 9.5F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnDownload.Location = new System.Drawing.Point(14, 29);
            this.btnDownload.Name = "btnDownload";
            this.btnDownload.Size = new System.Drawing.Size(200, 24);
            this.btnDownload.TabIndex = 0;
            this.btnDownload.Text = "&Download";
            this.btnDownload.UseVisualStyleBackColor = true;
            this.btnDownload.Click += new System.EventHandler(this.btnDownload_Click);
            // 
            // DownloadX
            // 
            this.DownloadX.Location = new System.Drawing.Point(12, 12);
            this.DownloadX.Name = "DownloadX";
            this.DownloadX.OcxState = ((System.Windows.Forms.AxHost.State)(resources.GetObject("DownloadX.OcxState")));
            this.DownloadX.Size = new System.Drawing.Size(950, 260);
            this.DownloadX.TabIndex = 0;
            this.DownloadX.OnFileDownloadComplete += new AxDownloadXFreeLib._IDownloadXEvents_OnFileDownloadCompleteEventHandler(this.DownloadX_OnFileDownloadComplete);
            this.DownloadX.OnDownloadComplete += new AxDownloadXFreeLib._IDownloadXEvents_OnDownloadCompleteEventHandler(this.DownloadX_OnDownloadComplete);
            // 
            // Form1
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(974, 846);
            this.Controls.Add(this.DownloadX);
            this.Controls.Add(this.grbDownload);
            this.Controls.Add(this.grbProxySettings);
            this.Controls.Add(this.grbFilesToDownload);
            this.Controls.Add(this.grbColumnsAndProgressBar);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "Form1";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "DownloadX Free Edition Demo";
            this.grbColumnsAndProgressBar.ResumeLayout(false);
            this.grbColumnsAndProgressBar.PerformLayout();
            this.grbFilesToDownload.ResumeLayout(false);
            this.grbFilesToDownload.PerformLayout();
            this.grbProxySettings.ResumeLayout(false);
            this.grbProxySettings.PerformLayout();
            this.grbDownload.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.DownloadX)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion

        private AxDownloadXFreeLib.AxDownloadX DownloadX;
        private System.Windows.Forms.GroupBox grbColumnsAndProgressBar;
        private System.Windows.Forms.Button btnColumnDown;
        private System.Windows.Forms.Button btnColumnUp;
        private System.Windows.Forms.Button btnColumnSet;
        private System.Windows.Forms.Button btnColumnRemove;
        private System.Windows.Forms.ListBox lbCurrentColumns;
        private System.Windows.Forms.ListBox lbAvailableColumns;
        private System.Windows.Forms.Label lblCurrentColumns;
        private System.Windows.Forms.Label lblAvailableColumns;
        private System.Windows.Forms.CheckBox chbShowProgressBar;
        private System.Windows.Forms.GroupBox grbFilesToDownload;
        private System.Windows.Forms.Label lblFileURL;
        private System.Windows.Forms.TextBox txtFileURL;
        private System.Windows.Forms.TextBox txtFilePassword;
        private System.Windows.Forms.Label lblFilePassword;
        private System.Windows.Forms.TextBox txtFileUserName;
        private System.Windows.Forms.Label lblFileUserName;
        private System.Windows.Forms.Button btnAddFile;
        private System.Windows.Forms.Button btnClearFiles;
        private System.Windows.Forms.Label lblFreeEditionLimitations;
        private System.Windows.Forms.LinkLabel lnlUpgradeToProEdition;
        private System.Windows.Forms.GroupBox grbProxySettings;
        private System.Windows.Forms.Button btnSetProxy;
        private System.Windows.Forms.TextBox txtProxyPassword;
        private System.Windows.Forms.Label lblProxyPassword;
        private System.Windows.Forms.TextBox txtProxyUserName;
        private System.Windows.Forms.Label lblProxyUserName;
        private System.Windows.Forms.Label lblProxyProtocol;
        private System.Windows.Forms.ComboBox cmbProxyProtocol;
        private System.Windows.Forms.TextBox txtProxyHost;
        private System.Windows.Forms.Label lblProxyHost;
        private System.Windows.Forms.TextBox txtProxyPort;
        private System.Windows.Forms.Label lblProxyPort;
        private System.Windows.Forms.ComboBox cmbProxyMethod;
        private System.Windows.Forms.Label lblProxyMethod;
        private System.Windows.Forms.LinkLabel lnlUpgradeToProEdition2;
        private System.Windows.Forms.GroupBox grbDownload;
        private System.Windows.Forms.Button btnResumeDownload;
        private System.Windows.Forms.Button btnStopDownload;
        private System.Windows.Forms.Button btnDownload;
        private System.Windows.Forms.Label label1;

    }
}
