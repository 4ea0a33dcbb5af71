Partial Class frmWSTester
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents chkAsync As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkExcludeExported As System.Windows.Forms.CheckBox
    Friend WithEvents chkColumnHeaders As System.Windows.Forms.CheckBox
    Friend WithEvents chkMarkExported As System.Windows.Forms.CheckBox
    Friend WithEvents chkCreateEmptyExportFile As System.Windows.Forms.CheckBox
    Friend WithEvents chkImportAsUnSubmit As System.Windows.Forms.CheckBox
    Friend WithEvents btnExecute As System.Windows.Forms.Button
    Friend WithEvents txtInterfaceID As System.Windows.Forms.TextBox
    Friend WithEvents rbtnExport As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnImport As System.Windows.Forms.RadioButton
    Friend WithEvents txtUsername As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtClientAbbr As System.Windows.Forms.TextBox
    Friend WithEvents txtExpRecLimit As System.Windows.Forms.TextBox
    Friend WithEvents txtQueryID As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents txtCertFilename As System.Windows.Forms.TextBox
    Friend WithEvents txtFilename As System.Windows.Forms.TextBox
    Friend WithEvents chkCertificate As System.Windows.Forms.CheckBox
    Friend WithEvents btnBrowseExpImpFile As System.Windows.Forms.Button
    Friend WithEvents btnBrowseCertFile As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtWSURL As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPackageID As System.Windows.Forms.TextBox
    Friend WithEvents lblFileOrPath As System.Windows.Forms.Label
    Friend WithEvents rbtnNoBusRules As System.Windows.Forms.RadioButton
    Friend WithEvents rbtnBusRulesNoEmails As System.Windows.Forms.RadioButton
    Friend WithEvents TxtGALRAFEN As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ChkInprogress As System.Windows.Forms.CheckBox
    Friend WithEvents rbtnBusRulesAndEmails As System.Windows.Forms.RadioButton
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim oSettings As New System.Configuration.AppSettingsReader

        Me.chkAsync = New System.Windows.Forms.CheckBox
        Me.btnExecute = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtInterfaceID = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblFileOrPath = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.chkExcludeExported = New System.Windows.Forms.CheckBox
        Me.chkColumnHeaders = New System.Windows.Forms.CheckBox
        Me.chkMarkExported = New System.Windows.Forms.CheckBox
        Me.chkCreateEmptyExportFile = New System.Windows.Forms.CheckBox
        Me.chkImportAsUnSubmit = New System.Windows.Forms.CheckBox
        Me.rbtnExport = New System.Windows.Forms.RadioButton
        Me.rbtnImport = New System.Windows.Forms.RadioButton
        Me.txtUsername = New System.Windows.Forms.TextBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.txtClientAbbr = New System.Windows.Forms.TextBox
        Me.txtExpRecLimit = New System.Windows.Forms.TextBox
        Me.txtQueryID = New System.Windows.Forms.TextBox
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.txtCertFilename = New System.Windows.Forms.TextBox
        Me.txtFilename = New System.Windows.Forms.TextBox
        Me.chkCertificate = New System.Windows.Forms.CheckBox
        Me.btnBrowseExpImpFile = New System.Windows.Forms.Button
        Me.btnBrowseCertFile = New System.Windows.Forms.Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ChkInprogress = New System.Windows.Forms.CheckBox
        Me.rbtnBusRulesAndEmails = New System.Windows.Forms.RadioButton
        Me.rbtnBusRulesNoEmails = New System.Windows.Forms.RadioButton
        Me.rbtnNoBusRules = New System.Windows.Forms.RadioButton
        Me.txtWSURL = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPackageID = New System.Windows.Forms.TextBox
        Me.TxtGALRAFEN = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkAsync
        '
        Me.chkAsync.Location = New System.Drawing.Point(299, 646)
        Me.chkAsync.Name = "chkAsync"
        Me.chkAsync.Size = New System.Drawing.Size(177, 28)
        Me.chkAsync.TabIndex = 23
        Me.chkAsync.Text = "Execute Asynchronously"
        '
        'btnExecute
        '
        Me.btnExecute.Location = New System.Drawing.Point(343, 692)
        Me.btnExecute.Name = "btnExecute"
        Me.btnExecute.Size = New System.Drawing.Size(90, 27)
        Me.btnExecute.TabIndex = 24
        Me.btnExecute.Text = "Execute"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(528, 146)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 26)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Interface ID"
        '
        'txtInterfaceID
        '
        Me.txtInterfaceID.Location = New System.Drawing.Point(605, 148)
        Me.txtInterfaceID.MaxLength = 5
        Me.txtInterfaceID.Name = "txtInterfaceID"
        Me.txtInterfaceID.Size = New System.Drawing.Size(120, 22)
        Me.txtInterfaceID.TabIndex = 5
        Me.txtInterfaceID.Text = "2324"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(48, 194)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 26)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "User Name"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(298, 194)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 27)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Password"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(308, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 26)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Package ID"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(87, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 26)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Client Abbreviation"
        '
        'lblFileOrPath
        '
        Me.lblFileOrPath.Location = New System.Drawing.Point(19, 277)
        Me.lblFileOrPath.Name = "lblFileOrPath"
        Me.lblFileOrPath.Size = New System.Drawing.Size(125, 27)
        Me.lblFileOrPath.TabIndex = 9
        Me.lblFileOrPath.Text = "Export  File Path"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(154, 452)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(60, 27)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Query ID"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(367, 452)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(125, 27)
        Me.Label9.TabIndex = 11
        Me.Label9.Text = "Export Record Limit"
        '
        'chkExcludeExported
        '
        Me.chkExcludeExported.Location = New System.Drawing.Point(436, 499)
        Me.chkExcludeExported.Name = "chkExcludeExported"
        Me.chkExcludeExported.Size = New System.Drawing.Size(230, 27)
        Me.chkExcludeExported.TabIndex = 18
        Me.chkExcludeExported.Text = "Exclude already exported records"
        '
        'chkColumnHeaders
        '
        Me.chkColumnHeaders.Location = New System.Drawing.Point(19, 314)
        Me.chkColumnHeaders.Name = "chkColumnHeaders"
        Me.chkColumnHeaders.Size = New System.Drawing.Size(135, 28)
        Me.chkColumnHeaders.TabIndex = 10
        Me.chkColumnHeaders.Text = "Column Headers"
        '
        'chkMarkExported
        '
        Me.chkMarkExported.Location = New System.Drawing.Point(109, 499)
        Me.chkMarkExported.Name = "chkMarkExported"
        Me.chkMarkExported.Size = New System.Drawing.Size(135, 27)
        Me.chkMarkExported.TabIndex = 16
        Me.chkMarkExported.Text = "Mark as Exported"
        '
        'chkCreateEmptyExportFile
        '
        Me.chkCreateEmptyExportFile.Location = New System.Drawing.Point(253, 499)
        Me.chkCreateEmptyExportFile.Name = "chkCreateEmptyExportFile"
        Me.chkCreateEmptyExportFile.Size = New System.Drawing.Size(173, 27)
        Me.chkCreateEmptyExportFile.TabIndex = 17
        Me.chkCreateEmptyExportFile.Text = "Create empty export file"
        '
        'chkImportAsUnSubmit
        '
        Me.chkImportAsUnSubmit.Checked = CType(oSettings.GetValue("ImportAsUnsubmitted", GetType(Boolean)), Boolean)
        Me.chkImportAsUnSubmit.Enabled = CType(oSettings.GetValue("DoImport", GetType(Boolean)), Boolean)
        Me.chkImportAsUnSubmit.Location = New System.Drawing.Point(235, 120)
        Me.chkImportAsUnSubmit.Name = "chkImportAsUnSubmit"
        Me.chkImportAsUnSubmit.Size = New System.Drawing.Size(97, 28)
        Me.chkImportAsUnSubmit.TabIndex = 19
        Me.chkImportAsUnSubmit.Text = "Import as Un-submitted"
        '
        'rbtnExport
        '
        Me.rbtnExport.Checked = True
        Me.rbtnExport.Location = New System.Drawing.Point(302, 28)
        Me.rbtnExport.Name = "rbtnExport"
        Me.rbtnExport.Size = New System.Drawing.Size(72, 27)
        Me.rbtnExport.TabIndex = 1
        Me.rbtnExport.TabStop = True
        Me.rbtnExport.Text = "Export"
        '
        'rbtnImport
        '
        Me.rbtnImport.Location = New System.Drawing.Point(389, 28)
        Me.rbtnImport.Name = "rbtnImport"
        Me.rbtnImport.Size = New System.Drawing.Size(85, 27)
        Me.rbtnImport.TabIndex = 2
        Me.rbtnImport.TabStop = True
        Me.rbtnImport.Text = "Import"
        '
        'txtUsername
        '
        Me.txtUsername.Location = New System.Drawing.Point(154, 196)
        Me.txtUsername.Name = "txtUsername"
        Me.txtUsername.Size = New System.Drawing.Size(120, 22)
        Me.txtUsername.TabIndex = 6
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(384, 196)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(202, 22)
        Me.txtPassword.TabIndex = 7
        Me.txtPassword.Text = "<password>"
        '
        'txtClientAbbr
        '
        Me.txtClientAbbr.Location = New System.Drawing.Point(154, 148)
        Me.txtClientAbbr.MaxLength = 10
        Me.txtClientAbbr.Name = "txtClientAbbr"
        Me.txtClientAbbr.Size = New System.Drawing.Size(120, 22)
        Me.txtClientAbbr.TabIndex = 3
        Me.txtClientAbbr.Text = "DemoClnt"
        '
        'txtExpRecLimit
        '
        Me.txtExpRecLimit.Location = New System.Drawing.Point(502, 452)
        Me.txtExpRecLimit.MaxLength = 5
        Me.txtExpRecLimit.Name = "txtExpRecLimit"
        Me.txtExpRecLimit.Size = New System.Drawing.Size(120, 22)
        Me.txtExpRecLimit.TabIndex = 15
        Me.txtExpRecLimit.Text = "0"
        '
        'txtQueryID
        '
        Me.txtQueryID.Location = New System.Drawing.Point(223, 452)
        Me.txtQueryID.MaxLength = 5
        Me.txtQueryID.Name = "txtQueryID"
        Me.txtQueryID.Size = New System.Drawing.Size(120, 22)
        Me.txtQueryID.TabIndex = 14
        Me.txtQueryID.Text = "9044"
        '
        'txtCertFilename
        '
        Me.txtCertFilename.Enabled = False
        Me.txtCertFilename.Location = New System.Drawing.Point(182, 360)
        Me.txtCertFilename.Name = "txtCertFilename"
        Me.txtCertFilename.Size = New System.Drawing.Size(432, 22)
        Me.txtCertFilename.TabIndex = 12
        '
        'txtFilename
        '
        Me.txtFilename.Location = New System.Drawing.Point(154, 277)
        Me.txtFilename.Name = "txtFilename"
        Me.txtFilename.Size = New System.Drawing.Size(460, 22)
        Me.txtFilename.TabIndex = 8
        Me.txtFilename.Text = "C:\TEMP"
        '
        'chkCertificate
        '
        Me.chkCertificate.Location = New System.Drawing.Point(19, 360)
        Me.chkCertificate.Name = "chkCertificate"
        Me.chkCertificate.Size = New System.Drawing.Size(163, 28)
        Me.chkCertificate.TabIndex = 11
        Me.chkCertificate.Text = "Use Client Certificate"
        '
        'btnBrowseExpImpFile
        '
        Me.btnBrowseExpImpFile.Location = New System.Drawing.Point(624, 277)
        Me.btnBrowseExpImpFile.Name = "btnBrowseExpImpFile"
        Me.btnBrowseExpImpFile.Size = New System.Drawing.Size(90, 27)
        Me.btnBrowseExpImpFile.TabIndex = 9
        Me.btnBrowseExpImpFile.Text = "Browse"
        '
        'btnBrowseCertFile
        '
        Me.btnBrowseCertFile.Enabled = False
        Me.btnBrowseCertFile.Location = New System.Drawing.Point(624, 360)
        Me.btnBrowseCertFile.Name = "btnBrowseCertFile"
        Me.btnBrowseCertFile.Size = New System.Drawing.Size(90, 28)
        Me.btnBrowseCertFile.TabIndex = 13
        Me.btnBrowseCertFile.Text = "Browse"
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Choose Export file location"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ChkInprogress)
        Me.GroupBox1.Controls.Add(Me.rbtnBusRulesAndEmails)
        Me.GroupBox1.Controls.Add(Me.rbtnBusRulesNoEmails)
        Me.GroupBox1.Controls.Add(Me.rbtnNoBusRules)
        Me.GroupBox1.Controls.Add(Me.chkImportAsUnSubmit)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 415)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(739, 213)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Interface Options"
        '
        'ChkInprogress
        '
        Me.ChkInprogress.Location = New System.Drawing.Point(418, 120)
        Me.ChkInprogress.Name = "ChkInprogress"
        Me.ChkInprogress.Size = New System.Drawing.Size(203, 28)
        Me.ChkInprogress.TabIndex = 23
        Me.ChkInprogress.Text = "In Progress Applicants"
        '
        'rbtnBusRulesAndEmails
        '
        Me.rbtnBusRulesAndEmails.Enabled = False
        Me.rbtnBusRulesAndEmails.Location = New System.Drawing.Point(473, 166)
        Me.rbtnBusRulesAndEmails.Name = "rbtnBusRulesAndEmails"
        Me.rbtnBusRulesAndEmails.Size = New System.Drawing.Size(254, 28)
        Me.rbtnBusRulesAndEmails.TabIndex = 22
        Me.rbtnBusRulesAndEmails.Text = "Run Business Rules Including Emails"
        '
        'rbtnBusRulesNoEmails
        '
        Me.rbtnBusRulesNoEmails.Enabled = False
        Me.rbtnBusRulesNoEmails.Location = New System.Drawing.Point(209, 166)
        Me.rbtnBusRulesNoEmails.Name = "rbtnBusRulesNoEmails"
        Me.rbtnBusRulesNoEmails.Size = New System.Drawing.Size(259, 28)
        Me.rbtnBusRulesNoEmails.TabIndex = 21
        Me.rbtnBusRulesNoEmails.TabStop = True
        Me.rbtnBusRulesNoEmails.Text = "Run Business Rules Excluding Emails"
        '
        'rbtnNoBusRules
        '
        Me.rbtnNoBusRules.Checked = True
        Me.rbtnNoBusRules.Enabled = False
        Me.rbtnNoBusRules.Location = New System.Drawing.Point(12, 166)
        Me.rbtnNoBusRules.Name = "rbtnNoBusRules"
        Me.rbtnNoBusRules.Size = New System.Drawing.Size(192, 28)
        Me.rbtnNoBusRules.TabIndex = 20
        Me.rbtnNoBusRules.TabStop = True
        Me.rbtnNoBusRules.Text = "Don't Run Business Rules"
        '
        'txtWSURL
        '
        Me.txtWSURL.Location = New System.Drawing.Point(205, 83)
        Me.txtWSURL.Name = "txtWSURL"
        Me.txtWSURL.Size = New System.Drawing.Size(471, 22)
        Me.txtWSURL.TabIndex = 32
        Me.txtWSURL.Text = "https://export.example/VelriZo.asmx"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(84, 81)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 27)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Web Service URL"
        '
        'txtPackageID
        '
        Me.txtPackageID.Location = New System.Drawing.Point(384, 148)
        Me.txtPackageID.MaxLength = 5
        Me.txtPackageID.Name = "txtPackageID"
        Me.txtPackageID.Size = New System.Drawing.Size(120, 22)
        Me.txtPackageID.TabIndex = 4
        Me.txtPackageID.Text = "3799"
        '
        'TxtGALRAFEN
        '
        Me.TxtGALRAFEN.Location = New System.Drawing.Point(154, 244)
        Me.TxtGALRAFEN.Name = "TxtGALRAFEN"
        Me.TxtGALRAFEN.Size = New System.Drawing.Size(460, 22)
        Me.TxtGALRAFEN.TabIndex = 35
        Me.TxtGALRAFEN.Visible = False
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(87, 244)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(57, 26)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "GALRAFEN's"
        Me.Label7.Visible = False
        '
        'frmWSTester
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(837, 729)
        Me.Controls.Add(Me.TxtGALRAFEN)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtWSURL)
        Me.Controls.Add(Me.txtFilename)
        Me.Controls.Add(Me.txtCertFilename)
        Me.Controls.Add(Me.txtClientAbbr)
        Me.Controls.Add(Me.txtPackageID)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.txtUsername)
        Me.Controls.Add(Me.txtInterfaceID)
        Me.Controls.Add(Me.txtExpRecLimit)
        Me.Controls.Add(Me.txtQueryID)
        Me.Controls.Add(Me.chkCertificate)
        Me.Controls.Add(Me.rbtnImport)
        Me.Controls.Add(Me.rbtnExport)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btnBrowseCertFile)
        Me.Controls.Add(Me.btnBrowseExpImpFile)
        Me.Controls.Add(Me.chkColumnHeaders)
        Me.Controls.Add(Me.lblFileOrPath)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnExecute)
        Me.Controls.Add(Me.chkAsync)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.chkExcludeExported)
        Me.Controls.Add(Me.chkMarkExported)
        Me.Controls.Add(Me.chkCreateEmptyExportFile)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "frmWSTester"
        Me.Text = "Test DataTransfer Web Service"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
