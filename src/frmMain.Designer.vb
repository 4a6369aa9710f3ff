<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.gpbInput = New System.Windows.Forms.GroupBox()
        Me.panelBlastThreat = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtPressure = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.lblImpulseUnit = New System.Windows.Forms.Label()
        Me.txtAOI2 = New System.Windows.Forms.TextBox()
        Me.lblPressureUnit = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtImpulse = New System.Windows.Forms.TextBox()
        Me.lblImpulse = New System.Windows.Forms.Label()
        Me.lblPressure = New System.Windows.Forms.Label()
        Me.cboAnalysisType = New System.Windows.Forms.ComboBox()
        Me.panelBlastParameters = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtStandoff = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblTNTMassUnit = New System.Windows.Forms.Label()
        Me.txtTheta = New System.Windows.Forms.TextBox()
        Me.lblStandoffUnit = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtTNTMass = New System.Windows.Forms.TextBox()
        Me.lblTNTMass = New System.Windows.Forms.Label()
        Me.lblStandoff = New System.Windows.Forms.Label()
        Me.gphPreviewData = New ZedGraph.ZedGraphControl()
        Me.lstvPreviewData = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.cboPropertyData = New System.Windows.Forms.ComboBox()
        Me.cboList = New System.Windows.Forms.ComboBox()
        Me.stsMain = New System.Windows.Forms.StatusStrip()
        Me.tssUnits = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.GetUFC0334002ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContactMeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HttpwwwgarsaviocaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HttpwwwericwellerexcomToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.CheckForUpdatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewHelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutBPCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tssStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsdUnits = New System.Windows.Forms.ToolStripDropDownButton()
        Me.MetricToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.USCustomaryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.prpgBlastParameters = New System.Windows.Forms.PropertyGrid()
        Me.tabMain = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.gphPressureTimeHistory = New ZedGraph.ZedGraphControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblZLimtInfo = New System.Windows.Forms.Label()
        Me.imgMain = New System.Windows.Forms.ImageList(Me.components)
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader5 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.gpbInput.SuspendLayout()
        Me.panelBlastThreat.SuspendLayout()
        Me.panelBlastParameters.SuspendLayout()
        Me.stsMain.SuspendLayout()
        Me.tabMain.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'gpbInput
        '
        Me.gpbInput.BackColor = System.Drawing.SystemColors.Control
        Me.gpbInput.Controls.Add(Me.panelBlastThreat)
        Me.gpbInput.Controls.Add(Me.cboAnalysisType)
        Me.gpbInput.Controls.Add(Me.panelBlastParameters)
        Me.gpbInput.Location = New System.Drawing.Point(12, 12)
        Me.gpbInput.Name = "gpbInput"
        Me.gpbInput.Size = New System.Drawing.Size(218, 177)
        Me.gpbInput.TabIndex = 0
        Me.gpbInput.TabStop = False
        Me.gpbInput.Text = "Input Threat Parameters"
        '
        'panelBlastThreat
        '
        Me.panelBlastThreat.Controls.Add(Me.Label3)
        Me.panelBlastThreat.Controls.Add(Me.txtPressure)
        Me.panelBlastThreat.Controls.Add(Me.Button2)
        Me.panelBlastThreat.Controls.Add(Me.lblImpulseUnit)
        Me.panelBlastThreat.Controls.Add(Me.txtAOI2)
        Me.panelBlastThreat.Controls.Add(Me.lblPressureUnit)
        Me.panelBlastThreat.Controls.Add(Me.Label6)
        Me.panelBlastThreat.Controls.Add(Me.txtImpulse)
        Me.panelBlastThreat.Controls.Add(Me.lblImpulse)
        Me.panelBlastThreat.Controls.Add(Me.lblPressure)
        Me.panelBlastThreat.Location = New System.Drawing.Point(6, 49)
        Me.panelBlastThreat.Name = "panelBlastThreat"
        Me.panelBlastThreat.Size = New System.Drawing.Size(209, 121)
        Me.panelBlastThreat.TabIndex = 57
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(2, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Angle of incidence, θ:="
        '
        'txtPressure
        '
        Me.txtPressure.Location = New System.Drawing.Point(107, 2)
        Me.txtPressure.Name = "txtPressure"
        Me.txtPressure.Size = New System.Drawing.Size(52, 20)
        Me.txtPressure.TabIndex = 5
        '
        'Button2
        '
        Me.Button2.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(17, 81)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(180, 29)
        Me.Button2.TabIndex = 9
        Me.Button2.Text = "Back Calculate Threat"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'lblImpulseUnit
        '
        Me.lblImpulseUnit.AutoSize = True
        Me.lblImpulseUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblImpulseUnit.Location = New System.Drawing.Point(165, 31)
        Me.lblImpulseUnit.Name = "lblImpulseUnit"
        Me.lblImpulseUnit.Size = New System.Drawing.Size(24, 13)
        Me.lblImpulseUnit.TabIndex = 49
        Me.lblImpulseUnit.Text = "unit"
        '
        'txtAOI2
        '
        Me.txtAOI2.Location = New System.Drawing.Point(124, 54)
        Me.txtAOI2.Name = "txtAOI2"
        Me.txtAOI2.Size = New System.Drawing.Size(35, 20)
        Me.txtAOI2.TabIndex = 7
        '
        'lblPressureUnit
        '
        Me.lblPressureUnit.AutoSize = True
        Me.lblPressureUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblPressureUnit.Location = New System.Drawing.Point(165, 9)
        Me.lblPressureUnit.Name = "lblPressureUnit"
        Me.lblPressureUnit.Size = New System.Drawing.Size(24, 13)
        Me.lblPressureUnit.TabIndex = 51
        Me.lblPressureUnit.Text = "unit"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(165, 57)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 13)
        Me.Label6.TabIndex = 54
        Me.Label6.Text = "deg"
        '
        'txtImpulse
        '
        Me.txtImpulse.Location = New System.Drawing.Point(107, 28)
        Me.txtImpulse.Name = "txtImpulse"
        Me.txtImpulse.Size = New System.Drawing.Size(52, 20)
        Me.txtImpulse.TabIndex = 6
        '
        'lblImpulse
        '
        Me.lblImpulse.AutoSize = True
        Me.lblImpulse.BackColor = System.Drawing.Color.Transparent
        Me.lblImpulse.Location = New System.Drawing.Point(40, 31)
        Me.lblImpulse.Name = "lblImpulse"
        Me.lblImpulse.Size = New System.Drawing.Size(61, 13)
        Me.lblImpulse.TabIndex = 52
        Me.lblImpulse.Text = "Impulse, I:="
        '
        'lblPressure
        '
        Me.lblPressure.AutoSize = True
        Me.lblPressure.BackColor = System.Drawing.Color.Transparent
        Me.lblPressure.Location = New System.Drawing.Point(31, 5)
        Me.lblPressure.Name = "lblPressure"
        Me.lblPressure.Size = New System.Drawing.Size(70, 13)
        Me.lblPressure.TabIndex = 47
        Me.lblPressure.Text = "Pressure, P:="
        '
        'cboAnalysisType
        '
        Me.cboAnalysisType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAnalysisType.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.cboAnalysisType.FormattingEnabled = True
        Me.cboAnalysisType.Items.AddRange(New Object() {"Compute Blast Parameters", "Back Calculate Threat"})
        Me.cboAnalysisType.Location = New System.Drawing.Point(12, 22)
        Me.cboAnalysisType.Name = "cboAnalysisType"
        Me.cboAnalysisType.Size = New System.Drawing.Size(199, 21)
        Me.cboAnalysisType.TabIndex = 0
        '
        'panelBlastParameters
        '
        Me.panelBlastParameters.Controls.Add(Me.Label1)
        Me.panelBlastParameters.Controls.Add(Me.txtStandoff)
        Me.panelBlastParameters.Controls.Add(Me.Button1)
        Me.panelBlastParameters.Controls.Add(Me.lblTNTMassUnit)
        Me.panelBlastParameters.Controls.Add(Me.txtTheta)
        Me.panelBlastParameters.Controls.Add(Me.lblStandoffUnit)
        Me.panelBlastParameters.Controls.Add(Me.Label2)
        Me.panelBlastParameters.Controls.Add(Me.txtTNTMass)
        Me.panelBlastParameters.Controls.Add(Me.lblTNTMass)
        Me.panelBlastParameters.Controls.Add(Me.lblStandoff)
        Me.panelBlastParameters.Location = New System.Drawing.Point(6, 54)
        Me.panelBlastParameters.Name = "panelBlastParameters"
        Me.panelBlastParameters.Size = New System.Drawing.Size(209, 116)
        Me.panelBlastParameters.TabIndex = 56
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(4, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 13)
        Me.Label1.TabIndex = 55
        Me.Label1.Text = "Angle of incidence, θ:="
        '
        'txtStandoff
        '
        Me.txtStandoff.Location = New System.Drawing.Point(124, 29)
        Me.txtStandoff.Name = "txtStandoff"
        Me.txtStandoff.Size = New System.Drawing.Size(52, 20)
        Me.txtStandoff.TabIndex = 2
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button1.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(17, 81)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(180, 29)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "Compute Blast Parameters"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lblTNTMassUnit
        '
        Me.lblTNTMassUnit.AutoSize = True
        Me.lblTNTMassUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblTNTMassUnit.Location = New System.Drawing.Point(182, 6)
        Me.lblTNTMassUnit.Name = "lblTNTMassUnit"
        Me.lblTNTMassUnit.Size = New System.Drawing.Size(24, 13)
        Me.lblTNTMassUnit.TabIndex = 49
        Me.lblTNTMassUnit.Text = "unit"
        '
        'txtTheta
        '
        Me.txtTheta.Location = New System.Drawing.Point(124, 55)
        Me.txtTheta.Name = "txtTheta"
        Me.txtTheta.Size = New System.Drawing.Size(52, 20)
        Me.txtTheta.TabIndex = 3
        '
        'lblStandoffUnit
        '
        Me.lblStandoffUnit.AutoSize = True
        Me.lblStandoffUnit.BackColor = System.Drawing.Color.Transparent
        Me.lblStandoffUnit.Location = New System.Drawing.Point(182, 36)
        Me.lblStandoffUnit.Name = "lblStandoffUnit"
        Me.lblStandoffUnit.Size = New System.Drawing.Size(24, 13)
        Me.lblStandoffUnit.TabIndex = 51
        Me.lblStandoffUnit.Text = "unit"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(182, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(25, 13)
        Me.Label2.TabIndex = 54
        Me.Label2.Text = "deg"
        '
        'txtTNTMass
        '
        Me.txtTNTMass.Location = New System.Drawing.Point(124, 3)
        Me.txtTNTMass.Name = "txtTNTMass"
        Me.txtTNTMass.Size = New System.Drawing.Size(52, 20)
        Me.txtTNTMass.TabIndex = 1
        '
        'lblTNTMass
        '
        Me.lblTNTMass.AutoSize = True
        Me.lblTNTMass.BackColor = System.Drawing.Color.Transparent
        Me.lblTNTMass.Location = New System.Drawing.Point(25, 6)
        Me.lblTNTMass.Name = "lblTNTMass"
        Me.lblTNTMass.Size = New System.Drawing.Size(95, 13)
        Me.lblTNTMass.TabIndex = 52
        Me.lblTNTMass.Text = "Mass of TNT, W:="
        '
        'lblStandoff
        '
        Me.lblStandoff.AutoSize = True
        Me.lblStandoff.BackColor = System.Drawing.Color.Transparent
        Me.lblStandoff.Location = New System.Drawing.Point(4, 32)
        Me.lblStandoff.Name = "lblStandoff"
        Me.lblStandoff.Size = New System.Drawing.Size(118, 13)
        Me.lblStandoff.TabIndex = 47
        Me.lblStandoff.Text = "Stand-off Distance, R:="
        '
        'gphPreviewData
        '
        Me.gphPreviewData.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gphPreviewData.Location = New System.Drawing.Point(228, 6)
        Me.gphPreviewData.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.gphPreviewData.Name = "gphPreviewData"
        Me.gphPreviewData.ScrollGrace = 0.0R
        Me.gphPreviewData.ScrollMaxX = 0.0R
        Me.gphPreviewData.ScrollMaxY = 0.0R
        Me.gphPreviewData.ScrollMaxY2 = 0.0R
        Me.gphPreviewData.ScrollMinX = 0.0R
        Me.gphPreviewData.ScrollMinY = 0.0R
        Me.gphPreviewData.ScrollMinY2 = 0.0R
        Me.gphPreviewData.Size = New System.Drawing.Size(569, 509)
        Me.gphPreviewData.TabIndex = 30
        '
        'lstvPreviewData
        '
        Me.lstvPreviewData.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.lstvPreviewData.Location = New System.Drawing.Point(6, 60)
        Me.lstvPreviewData.Name = "lstvPreviewData"
        Me.lstvPreviewData.Size = New System.Drawing.Size(218, 270)
        Me.lstvPreviewData.TabIndex = 31
        Me.lstvPreviewData.UseCompatibleStateImageBehavior = False
        Me.lstvPreviewData.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "X"
        Me.ColumnHeader1.Width = 79
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Y"
        Me.ColumnHeader2.Width = 112
        '
        'cboPropertyData
        '
        Me.cboPropertyData.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboPropertyData.FormattingEnabled = True
        Me.cboPropertyData.Location = New System.Drawing.Point(7, 33)
        Me.cboPropertyData.Name = "cboPropertyData"
        Me.cboPropertyData.Size = New System.Drawing.Size(218, 21)
        Me.cboPropertyData.TabIndex = 32
        '
        'cboList
        '
        Me.cboList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboList.FormattingEnabled = True
        Me.cboList.Location = New System.Drawing.Point(6, 6)
        Me.cboList.Name = "cboList"
        Me.cboList.Size = New System.Drawing.Size(218, 21)
        Me.cboList.TabIndex = 33
        '
        'stsMain
        '
        Me.stsMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tssUnits, Me.ToolStripStatusLabel5, Me.ToolStripDropDownButton1, Me.ToolStripStatusLabel2, Me.tssStatus, Me.ToolStripStatusLabel1, Me.tsdUnits})
        Me.stsMain.Location = New System.Drawing.Point(0, 559)
        Me.stsMain.Name = "stsMain"
        Me.stsMain.Size = New System.Drawing.Size(1064, 22)
        Me.stsMain.TabIndex = 37
        Me.stsMain.Text = "StatusStrip1"
        '
        'tssUnits
        '
        Me.tssUnits.Name = "tssUnits"
        Me.tssUnits.Size = New System.Drawing.Size(191, 17)
        Me.tssUnits.Text = "OverPressure - © Alex Morgan 2013"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(28, 17)
        Me.ToolStripStatusLabel5.Text = "       "
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GetUFC0334002ToolStripMenuItem, Me.ToolStripSeparator2, Me.ContactMeToolStripMenuItem, Me.HttpwwwgarsaviocaToolStripMenuItem, Me.HttpwwwericwellerexcomToolStripMenuItem, Me.ToolStripSeparator1, Me.CheckForUpdatesToolStripMenuItem, Me.ViewHelpToolStripMenuItem, Me.AboutBPCToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(166, 20)
        Me.ToolStripDropDownButton1.Text = "Want more information?"
        '
        'GetUFC0334002ToolStripMenuItem
        '
        Me.GetUFC0334002ToolStripMenuItem.Name = "GetUFC0334002ToolStripMenuItem"
        Me.GetUFC0334002ToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.GetUFC0334002ToolStripMenuItem.Text = "Get UFC 03-340-02"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(227, 6)
        '
        'ContactMeToolStripMenuItem
        '
        Me.ContactMeToolStripMenuItem.Image = CType(resources.GetObject("ContactMeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ContactMeToolStripMenuItem.Name = "ContactMeToolStripMenuItem"
        Me.ContactMeToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ContactMeToolStripMenuItem.Text = "Contact me"
        '
        'HttpwwwgarsaviocaToolStripMenuItem
        '
        Me.HttpwwwgarsaviocaToolStripMenuItem.Image = CType(resources.GetObject("HttpwwwgarsaviocaToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HttpwwwgarsaviocaToolStripMenuItem.Name = "HttpwwwgarsaviocaToolStripMenuItem"
        Me.HttpwwwgarsaviocaToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.HttpwwwgarsaviocaToolStripMenuItem.Text = "http://www.blast-research.example/"
        '
        'HttpwwwericwellerexcomToolStripMenuItem
        '
        Me.HttpwwwericwellerexcomToolStripMenuItem.Image = CType(resources.GetObject("HttpwwwericwellerexcomToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HttpwwwericwellerexcomToolStripMenuItem.Name = "HttpwwwericwellerexcomToolStripMenuItem"
        Me.HttpwwwericwellerexcomToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.HttpwwwericwellerexcomToolStripMenuItem.Text = "http://www.author-site.example/"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(227, 6)
        '
        'CheckForUpdatesToolStripMenuItem
        '
        Me.CheckForUpdatesToolStripMenuItem.Image = CType(resources.GetObject("CheckForUpdatesToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CheckForUpdatesToolStripMenuItem.Name = "CheckForUpdatesToolStripMenuItem"
        Me.CheckForUpdatesToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.CheckForUpdatesToolStripMenuItem.Text = "Check for updates"
        '
        'ViewHelpToolStripMenuItem
        '
        Me.ViewHelpToolStripMenuItem.Image = CType(resources.GetObject("ViewHelpToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ViewHelpToolStripMenuItem.Name = "ViewHelpToolStripMenuItem"
        Me.ViewHelpToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ViewHelpToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.ViewHelpToolStripMenuItem.Text = "View Help"
        '
        'AboutBPCToolStripMenuItem
        '
        Me.AboutBPCToolStripMenuItem.Image = CType(resources.GetObject("AboutBPCToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AboutBPCToolStripMenuItem.Name = "AboutBPCToolStripMenuItem"
        Me.AboutBPCToolStripMenuItem.Size = New System.Drawing.Size(230, 22)
        Me.AboutBPCToolStripMenuItem.Text = "About BPC"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(503, 17)
        Me.ToolStripStatusLabel2.Spring = True
        '
        'tssStatus
        '
        Me.tssStatus.Name = "tssStatus"
        Me.tssStatus.Size = New System.Drawing.Size(70, 17)
        Me.tssStatus.Text = "Status Label"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(28, 17)
        Me.ToolStripStatusLabel1.Text = "       "
        '
        'tsdUnits
        '
        Me.tsdUnits.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MetricToolStripMenuItem, Me.USCustomaryToolStripMenuItem})
        Me.tsdUnits.Image = CType(resources.GetObject("tsdUnits.Image"), System.Drawing.Image)
        Me.tsdUnits.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tsdUnits.Name = "tsdUnits"
        Me.tsdUnits.Size = New System.Drawing.Size(63, 20)
        Me.tsdUnits.Text = "Units"
        '
        'MetricToolStripMenuItem
        '
        Me.MetricToolStripMenuItem.Name = "MetricToolStripMenuItem"
        Me.MetricToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.MetricToolStripMenuItem.Text = "Metric"
        '
        'USCustomaryToolStripMenuItem
        '
        Me.USCustomaryToolStripMenuItem.Name = "USCustomaryToolStripMenuItem"
        Me.USCustomaryToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.USCustomaryToolStripMenuItem.Text = "US Customary"
        '
        'prpgBlastParameters
        '
        Me.prpgBlastParameters.Location = New System.Drawing.Point(516, 6)
        Me.prpgBlastParameters.Name = "prpgBlastParameters"
        Me.prpgBlastParameters.PropertySort = System.Windows.Forms.PropertySort.Categorized
        Me.prpgBlastParameters.Size = New System.Drawing.Size(286, 506)
        Me.prpgBlastParameters.TabIndex = 38
        Me.prpgBlastParameters.ToolbarVisible = False
        '
        'tabMain
        '
        Me.tabMain.Controls.Add(Me.TabPage1)
        Me.tabMain.Controls.Add(Me.TabPage2)
        Me.tabMain.Location = New System.Drawing.Point(236, 12)
        Me.tabMain.Name = "tabMain"
        Me.tabMain.SelectedIndex = 0
        Me.tabMain.Size = New System.Drawing.Size(816, 544)
        Me.tabMain.TabIndex = 41
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.gphPressureTimeHistory)
        Me.TabPage1.Controls.Add(Me.prpgBlastParameters)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(808, 518)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Blast Parameters and Pressure Time-History"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'gphPressureTimeHistory
        '
        Me.gphPressureTimeHistory.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.gphPressureTimeHistory.Location = New System.Drawing.Point(3, 6)
        Me.gphPressureTimeHistory.Margin = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.gphPressureTimeHistory.Name = "gphPressureTimeHistory"
        Me.gphPressureTimeHistory.ScrollGrace = 0.0R
        Me.gphPressureTimeHistory.ScrollMaxX = 0.0R
        Me.gphPressureTimeHistory.ScrollMaxY = 0.0R
        Me.gphPressureTimeHistory.ScrollMaxY2 = 0.0R
        Me.gphPressureTimeHistory.ScrollMinX = 0.0R
        Me.gphPressureTimeHistory.ScrollMinY = 0.0R
        Me.gphPressureTimeHistory.ScrollMinY2 = 0.0R
        Me.gphPressureTimeHistory.Size = New System.Drawing.Size(510, 507)
        Me.gphPressureTimeHistory.TabIndex = 39
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.cboList)
        Me.TabPage2.Controls.Add(Me.lstvPreviewData)
        Me.TabPage2.Controls.Add(Me.cboPropertyData)
        Me.TabPage2.Controls.Add(Me.gphPreviewData)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(808, 518)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Review UFC Input Data"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 195)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(218, 153)
        Me.PictureBox1.TabIndex = 42
        Me.PictureBox1.TabStop = False
        '
        'lblZLimtInfo
        '
        Me.lblZLimtInfo.AutoSize = True
        Me.lblZLimtInfo.Location = New System.Drawing.Point(11, 381)
        Me.lblZLimtInfo.Name = "lblZLimtInfo"
        Me.lblZLimtInfo.Size = New System.Drawing.Size(156, 13)
        Me.lblZLimtInfo.TabIndex = 43
        Me.lblZLimtInfo.Text = "Z-LIMIT INFORMATION HERE"
        '
        'imgMain
        '
        Me.imgMain.ImageStream = CType(resources.GetObject("imgMain.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgMain.TransparentColor = System.Drawing.Color.Transparent
        Me.imgMain.Images.SetKeyName(0, "no analysis run.png")
        Me.imgMain.Images.SetKeyName(1, "not ok.png")
        Me.imgMain.Images.SetKeyName(2, "ok with information.png")
        Me.imgMain.Images.SetKeyName(3, "ok.png")
        '
        'ListView1
        '
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5})
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.Location = New System.Drawing.Point(14, 433)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Scrollable = False
        Me.ListView1.Size = New System.Drawing.Size(218, 79)
        Me.ListView1.TabIndex = 44
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "Property"
        Me.ColumnHeader3.Width = 110
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "Lower Z"
        Me.ColumnHeader4.Width = 53
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "Upper Z"
        Me.ColumnHeader5.Width = 54
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(15, 319)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 26)
        Me.Label4.TabIndex = 45
        Me.Label4.Text = "0° = reflected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "90° = incident"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1064, 581)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.gpbInput)
        Me.Controls.Add(Me.ListView1)
        Me.Controls.Add(Me.lblZLimtInfo)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.tabMain)
        Me.Controls.Add(Me.stsMain)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1070, 609)
        Me.MinimumSize = New System.Drawing.Size(1070, 609)
        Me.Name = "frmMain"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "OverPressure - Blast Parameter Calculator"
        Me.gpbInput.ResumeLayout(False)
        Me.panelBlastThreat.ResumeLayout(False)
        Me.panelBlastThreat.PerformLayout()
        Me.panelBlastParameters.ResumeLayout(False)
        Me.panelBlastParameters.PerformLayout()
        Me.stsMain.ResumeLayout(False)
        Me.stsMain.PerformLayout()
        Me.tabMain.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents gpbInput As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTheta As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTNTMass As System.Windows.Forms.Label
    Friend WithEvents lblStandoff As System.Windows.Forms.Label
    Friend WithEvents txtTNTMass As System.Windows.Forms.TextBox
    Friend WithEvents lblStandoffUnit As System.Windows.Forms.Label
    Friend WithEvents lblTNTMassUnit As System.Windows.Forms.Label
    Friend WithEvents txtStandoff As System.Windows.Forms.TextBox
    Friend WithEvents gphPreviewData As ZedGraph.ZedGraphControl
    Friend WithEvents lstvPreviewData As System.Windows.Forms.ListView
    Friend WithEvents cboPropertyData As System.Windows.Forms.ComboBox
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents cboList As System.Windows.Forms.ComboBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents stsMain As System.Windows.Forms.StatusStrip
    Friend WithEvents tssUnits As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsdUnits As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MetricToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents USCustomaryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents prpgBlastParameters As System.Windows.Forms.PropertyGrid
    Friend WithEvents tabMain As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents gphPressureTimeHistory As ZedGraph.ZedGraphControl
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblZLimtInfo As System.Windows.Forms.Label
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tssStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents imgMain As System.Windows.Forms.ImageList
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents GetUFC0334002ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContactMeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HttpwwwgarsaviocaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HttpwwwericwellerexcomToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewHelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutBPCToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CheckForUpdatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cboAnalysisType As System.Windows.Forms.ComboBox
    Friend WithEvents panelBlastParameters As System.Windows.Forms.Panel
    Friend WithEvents panelBlastThreat As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtPressure As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents lblImpulseUnit As System.Windows.Forms.Label
    Friend WithEvents txtAOI2 As System.Windows.Forms.TextBox
    Friend WithEvents lblPressureUnit As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtImpulse As System.Windows.Forms.TextBox
    Friend WithEvents lblImpulse As System.Windows.Forms.Label
    Friend WithEvents lblPressure As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
