Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtFileOut = New System.Windows.Forms.TextBox
        Me.cboLetterboxHybridSymbol = New System.Windows.Forms.ComboBox
        Me.cmdConvert = New System.Windows.Forms.Button
        Me.cboEventCacheSymbol = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboUnknownCacheSymbol = New System.Windows.Forms.ComboBox
        Me.cmdClose = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboCitoEventSymbol = New System.Windows.Forms.ComboBox
        Me.cboOtherCacheSymbol = New System.Windows.Forms.ComboBox
        Me.cmdChooseFileIn = New System.Windows.Forms.Button
        Me.txtFileIn = New System.Windows.Forms.TextBox
        Me.cboWebcamCacheSymbol = New System.Windows.Forms.ComboBox
        Me.cmdChooseFileOut = New System.Windows.Forms.Button
        Me.cboEarthcacheSymbol = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.chkUseGeocachingSpecific = New System.Windows.Forms.CheckBox
        Me.txtEarthcacheSymbol = New System.Windows.Forms.Label
        Me.txtWebcamCacheSymbol = New System.Windows.Forms.Label
        Me.txtOtherCacheSymbol = New System.Windows.Forms.Label
        Me.cboMultiCacheSymbol = New System.Windows.Forms.ComboBox
        Me.txtCitoEventSymbol = New System.Windows.Forms.Label
        Me.txtUnknownCacheSymbol = New System.Windows.Forms.Label
        Me.txtEventCacheSymbol = New System.Windows.Forms.Label
        Me.txtLetterboxHybridSymbol = New System.Windows.Forms.Label
        Me.txtVirtualCacheSymbol = New System.Windows.Forms.Label
        Me.txtMultiCacheSymbol = New System.Windows.Forms.Label
        Me.txtTraditionalCacheSymbol = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtSampleWaypointText = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cboTraditionalCacheSymbol = New System.Windows.Forms.ComboBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkTypeInComment = New System.Windows.Forms.CheckBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkHintsInText = New System.Windows.Forms.CheckBox
        Me.chkWaypointCodeInText = New System.Windows.Forms.CheckBox
        Me.chkSizeInText = New System.Windows.Forms.CheckBox
        Me.chkTypeInText = New System.Windows.Forms.CheckBox
        Me.chkDifficultyTerrainInText = New System.Windows.Forms.CheckBox
        Me.chkOwnerInText = New System.Windows.Forms.CheckBox
        Me.cboVirtualCacheSymbol = New System.Windows.Forms.ComboBox
        Me.chkDifficultyTerrainInComment = New System.Windows.Forms.CheckBox
        Me.chkSizeInComment = New System.Windows.Forms.CheckBox
        Me.chkNameInText = New System.Windows.Forms.CheckBox
        Me.chkWaypointCodeInComment = New System.Windows.Forms.CheckBox
        Me.chkHintsInComment = New System.Windows.Forms.CheckBox
        Me.chkOwnerInComment = New System.Windows.Forms.CheckBox
        Me.chkCachePageTextVirtualsInComment = New System.Windows.Forms.CheckBox
        Me.chkCachePageTextInComment = New System.Windows.Forms.CheckBox
        Me.chkNameInComment = New System.Windows.Forms.CheckBox
        Me.txtSampleWaypointComment = New System.Windows.Forms.Label
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtFileOut
        '
        Me.txtFileOut.BackColor = System.Drawing.Color.Silver
        Me.txtFileOut.Location = New System.Drawing.Point(128, 38)
        Me.txtFileOut.Name = "txtFileOut"
        Me.txtFileOut.Size = New System.Drawing.Size(512, 20)
        Me.txtFileOut.TabIndex = 5
        '
        'cboLetterboxHybridSymbol
        '
        Me.cboLetterboxHybridSymbol.Location = New System.Drawing.Point(272, 290)
        Me.cboLetterboxHybridSymbol.Name = "cboLetterboxHybridSymbol"
        Me.cboLetterboxHybridSymbol.Size = New System.Drawing.Size(168, 21)
        Me.cboLetterboxHybridSymbol.TabIndex = 11
        '
        'cmdConvert
        '
        Me.cmdConvert.BackColor = System.Drawing.Color.Azure
        Me.cmdConvert.Location = New System.Drawing.Point(536, 630)
        Me.cmdConvert.Name = "cmdConvert"
        Me.cmdConvert.Size = New System.Drawing.Size(104, 22)
        Me.cmdConvert.TabIndex = 4
        Me.cmdConvert.Text = "Convert"
        '
        'cboEventCacheSymbol
        '
        Me.cboEventCacheSymbol.Location = New System.Drawing.Point(272, 245)
        Me.cboEventCacheSymbol.Name = "cboEventCacheSymbol"
        Me.cboEventCacheSymbol.Size = New System.Drawing.Size(168, 21)
        Me.cboEventCacheSymbol.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(48, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Output file"
        '
        'cboUnknownCacheSymbol
        '
        Me.cboUnknownCacheSymbol.Location = New System.Drawing.Point(272, 200)
        Me.cboUnknownCacheSymbol.Name = "cboUnknownCacheSymbol"
        Me.cboUnknownCacheSymbol.Size = New System.Drawing.Size(168, 21)
        Me.cboUnknownCacheSymbol.TabIndex = 5
        '
        'cmdClose
        '
        Me.cmdClose.BackColor = System.Drawing.Color.Azure
        Me.cmdClose.Location = New System.Drawing.Point(648, 630)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(104, 24)
        Me.cmdClose.TabIndex = 10
        Me.cmdClose.Text = "Close"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(24, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(104, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Input geocache file"
        '
        'cboCitoEventSymbol
        '
        Me.cboCitoEventSymbol.Location = New System.Drawing.Point(272, 380)
        Me.cboCitoEventSymbol.Name = "cboCitoEventSymbol"
        Me.cboCitoEventSymbol.Size = New System.Drawing.Size(168, 21)
        Me.cboCitoEventSymbol.TabIndex = 12
        '
        'cboOtherCacheSymbol
        '
        Me.cboOtherCacheSymbol.Location = New System.Drawing.Point(272, 470)
        Me.cboOtherCacheSymbol.Name = "cboOtherCacheSymbol"
        Me.cboOtherCacheSymbol.Size = New System.Drawing.Size(168, 21)
        Me.cboOtherCacheSymbol.TabIndex = 13
        '
        'cmdChooseFileIn
        '
        Me.cmdChooseFileIn.BackColor = System.Drawing.Color.Azure
        Me.cmdChooseFileIn.Location = New System.Drawing.Point(648, 9)
        Me.cmdChooseFileIn.Name = "cmdChooseFileIn"
        Me.cmdChooseFileIn.Size = New System.Drawing.Size(105, 22)
        Me.cmdChooseFileIn.TabIndex = 3
        Me.cmdChooseFileIn.Text = "Browse for file"
        '
        'txtFileIn
        '
        Me.txtFileIn.BackColor = System.Drawing.Color.Silver
        Me.txtFileIn.Location = New System.Drawing.Point(128, 9)
        Me.txtFileIn.Name = "txtFileIn"
        Me.txtFileIn.Size = New System.Drawing.Size(512, 20)
        Me.txtFileIn.TabIndex = 1
        '
        'cboWebcamCacheSymbol
        '
        Me.cboWebcamCacheSymbol.Location = New System.Drawing.Point(272, 425)
        Me.cboWebcamCacheSymbol.Name = "cboWebcamCacheSymbol"
        Me.cboWebcamCacheSymbol.Size = New System.Drawing.Size(168, 21)
        Me.cboWebcamCacheSymbol.TabIndex = 12
        '
        'cmdChooseFileOut
        '
        Me.cmdChooseFileOut.BackColor = System.Drawing.Color.Azure
        Me.cmdChooseFileOut.Location = New System.Drawing.Point(648, 37)
        Me.cmdChooseFileOut.Name = "cmdChooseFileOut"
        Me.cmdChooseFileOut.Size = New System.Drawing.Size(105, 22)
        Me.cmdChooseFileOut.TabIndex = 6
        Me.cmdChooseFileOut.Text = "Browse for file"
        '
        'cboEarthcacheSymbol
        '
        Me.cboEarthcacheSymbol.Location = New System.Drawing.Point(272, 515)
        Me.cboEarthcacheSymbol.Name = "cboEarthcacheSymbol"
        Me.cboEarthcacheSymbol.Size = New System.Drawing.Size(168, 21)
        Me.cboEarthcacheSymbol.TabIndex = 12
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.GroupBox2.Controls.Add(Me.chkUseGeocachingSpecific)
        Me.GroupBox2.Controls.Add(Me.txtEarthcacheSymbol)
        Me.GroupBox2.Controls.Add(Me.txtWebcamCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.txtOtherCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.cboMultiCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.txtCitoEventSymbol)
        Me.GroupBox2.Controls.Add(Me.txtUnknownCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.txtEventCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.txtLetterboxHybridSymbol)
        Me.GroupBox2.Controls.Add(Me.txtVirtualCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.txtMultiCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.txtTraditionalCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.cboEarthcacheSymbol)
        Me.GroupBox2.Controls.Add(Me.cboLetterboxHybridSymbol)
        Me.GroupBox2.Controls.Add(Me.cboEventCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.cboUnknownCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.cboCitoEventSymbol)
        Me.GroupBox2.Controls.Add(Me.cboOtherCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.cboWebcamCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.cboTraditionalCacheSymbol)
        Me.GroupBox2.Controls.Add(Me.cboVirtualCacheSymbol)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(8, 60)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(447, 562)
        Me.GroupBox2.TabIndex = 7
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Symbols"
        '
        'chkUseGeocachingSpecific
        '
        Me.chkUseGeocachingSpecific.BackColor = System.Drawing.Color.LightGray
        Me.chkUseGeocachingSpecific.ForeColor = System.Drawing.Color.Black
        Me.chkUseGeocachingSpecific.Location = New System.Drawing.Point(72, 32)
        Me.chkUseGeocachingSpecific.Name = "chkUseGeocachingSpecific"
        Me.chkUseGeocachingSpecific.Size = New System.Drawing.Size(368, 24)
        Me.chkUseGeocachingSpecific.TabIndex = 1
        Me.chkUseGeocachingSpecific.Text = "Use geocaching.com-specific symbols."
        '
        'txtEarthcacheSymbol
        '
        Me.txtEarthcacheSymbol.ForeColor = System.Drawing.Color.White
        Me.txtEarthcacheSymbol.Location = New System.Drawing.Point(40, 520)
        Me.txtEarthcacheSymbol.Name = "txtEarthcacheSymbol"
        Me.txtEarthcacheSymbol.Size = New System.Drawing.Size(224, 16)
        Me.txtEarthcacheSymbol.TabIndex = 36
        Me.txtEarthcacheSymbol.Text = "Earthcache symbol"
        Me.txtEarthcacheSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtWebcamCacheSymbol
        '
        Me.txtWebcamCacheSymbol.ForeColor = System.Drawing.Color.White
        Me.txtWebcamCacheSymbol.Location = New System.Drawing.Point(40, 430)
        Me.txtWebcamCacheSymbol.Name = "txtWebcamCacheSymbol"
        Me.txtWebcamCacheSymbol.Size = New System.Drawing.Size(224, 16)
        Me.txtWebcamCacheSymbol.TabIndex = 34
        Me.txtWebcamCacheSymbol.Text = "Webcam cache symbol"
        Me.txtWebcamCacheSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOtherCacheSymbol
        '
        Me.txtOtherCacheSymbol.ForeColor = System.Drawing.Color.White
        Me.txtOtherCacheSymbol.Location = New System.Drawing.Point(40, 474)
        Me.txtOtherCacheSymbol.Name = "txtOtherCacheSymbol"
        Me.txtOtherCacheSymbol.Size = New System.Drawing.Size(224, 16)
        Me.txtOtherCacheSymbol.TabIndex = 32
        Me.txtOtherCacheSymbol.Text = "Other cache types symbol"
        Me.txtOtherCacheSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboMultiCacheSymbol
        '
        Me.cboMultiCacheSymbol.Location = New System.Drawing.Point(272, 110)
        Me.cboMultiCacheSymbol.Name = "cboMultiCacheSymbol"
        Me.cboMultiCacheSymbol.Size = New System.Drawing.Size(168, 21)
        Me.cboMultiCacheSymbol.TabIndex = 3
        '
        'txtCitoEventSymbol
        '
        Me.txtCitoEventSymbol.ForeColor = System.Drawing.Color.White
        Me.txtCitoEventSymbol.Location = New System.Drawing.Point(40, 384)
        Me.txtCitoEventSymbol.Name = "txtCitoEventSymbol"
        Me.txtCitoEventSymbol.Size = New System.Drawing.Size(224, 16)
        Me.txtCitoEventSymbol.TabIndex = 30
        Me.txtCitoEventSymbol.Text = "CITO symbol"
        Me.txtCitoEventSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUnknownCacheSymbol
        '
        Me.txtUnknownCacheSymbol.ForeColor = System.Drawing.Color.White
        Me.txtUnknownCacheSymbol.Location = New System.Drawing.Point(40, 204)
        Me.txtUnknownCacheSymbol.Name = "txtUnknownCacheSymbol"
        Me.txtUnknownCacheSymbol.Size = New System.Drawing.Size(224, 16)
        Me.txtUnknownCacheSymbol.TabIndex = 28
        Me.txtUnknownCacheSymbol.Text = "Unknown cache symbol"
        Me.txtUnknownCacheSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEventCacheSymbol
        '
        Me.txtEventCacheSymbol.ForeColor = System.Drawing.Color.White
        Me.txtEventCacheSymbol.Location = New System.Drawing.Point(40, 249)
        Me.txtEventCacheSymbol.Name = "txtEventCacheSymbol"
        Me.txtEventCacheSymbol.Size = New System.Drawing.Size(224, 16)
        Me.txtEventCacheSymbol.TabIndex = 26
        Me.txtEventCacheSymbol.Text = "Event cache symbol"
        Me.txtEventCacheSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtLetterboxHybridSymbol
        '
        Me.txtLetterboxHybridSymbol.ForeColor = System.Drawing.Color.White
        Me.txtLetterboxHybridSymbol.Location = New System.Drawing.Point(40, 294)
        Me.txtLetterboxHybridSymbol.Name = "txtLetterboxHybridSymbol"
        Me.txtLetterboxHybridSymbol.Size = New System.Drawing.Size(224, 16)
        Me.txtLetterboxHybridSymbol.TabIndex = 24
        Me.txtLetterboxHybridSymbol.Text = "Letterbox Hybrid Symbol"
        Me.txtLetterboxHybridSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtVirtualCacheSymbol
        '
        Me.txtVirtualCacheSymbol.ForeColor = System.Drawing.Color.White
        Me.txtVirtualCacheSymbol.Location = New System.Drawing.Point(40, 339)
        Me.txtVirtualCacheSymbol.Name = "txtVirtualCacheSymbol"
        Me.txtVirtualCacheSymbol.Size = New System.Drawing.Size(224, 16)
        Me.txtVirtualCacheSymbol.TabIndex = 22
        Me.txtVirtualCacheSymbol.Text = "Virtual cache symbol"
        Me.txtVirtualCacheSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtMultiCacheSymbol
        '
        Me.txtMultiCacheSymbol.ForeColor = System.Drawing.Color.White
        Me.txtMultiCacheSymbol.Location = New System.Drawing.Point(40, 113)
        Me.txtMultiCacheSymbol.Name = "txtMultiCacheSymbol"
        Me.txtMultiCacheSymbol.Size = New System.Drawing.Size(224, 16)
        Me.txtMultiCacheSymbol.TabIndex = 20
        Me.txtMultiCacheSymbol.Text = "Multi-cache symbol"
        Me.txtMultiCacheSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtTraditionalCacheSymbol
        '
        Me.txtTraditionalCacheSymbol.ForeColor = System.Drawing.Color.White
        Me.txtTraditionalCacheSymbol.Location = New System.Drawing.Point(40, 158)
        Me.txtTraditionalCacheSymbol.Name = "txtTraditionalCacheSymbol"
        Me.txtTraditionalCacheSymbol.Size = New System.Drawing.Size(224, 16)
        Me.txtTraditionalCacheSymbol.TabIndex = 18
        Me.txtTraditionalCacheSymbol.Text = "Traditional cache symbol"
        Me.txtTraditionalCacheSymbol.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtSampleWaypointText)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.txtSampleWaypointComment)
        Me.GroupBox1.Location = New System.Drawing.Point(464, 534)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(288, 88)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        Me.Label3.Location = New System.Drawing.Point(8, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(272, 16)
        Me.Label3.TabIndex = 38
        Me.Label3.Text = "Sample waypoint text"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtSampleWaypointText
        '
        Me.txtSampleWaypointText.BackColor = System.Drawing.Color.Silver
        Me.txtSampleWaypointText.Location = New System.Drawing.Point(8, 28)
        Me.txtSampleWaypointText.Name = "txtSampleWaypointText"
        Me.txtSampleWaypointText.Size = New System.Drawing.Size(272, 18)
        Me.txtSampleWaypointText.TabIndex = 39
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(8, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(272, 16)
        Me.Label4.TabIndex = 22
        Me.Label4.Text = "Sample waypoint comment"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cboTraditionalCacheSymbol
        '
        Me.cboTraditionalCacheSymbol.Location = New System.Drawing.Point(272, 155)
        Me.cboTraditionalCacheSymbol.Name = "cboTraditionalCacheSymbol"
        Me.cboTraditionalCacheSymbol.Size = New System.Drawing.Size(168, 21)
        Me.cboTraditionalCacheSymbol.TabIndex = 21
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label8)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.chkTypeInComment)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.chkHintsInText)
        Me.GroupBox3.Controls.Add(Me.chkWaypointCodeInText)
        Me.GroupBox3.Controls.Add(Me.chkSizeInText)
        Me.GroupBox3.Controls.Add(Me.chkTypeInText)
        Me.GroupBox3.Controls.Add(Me.chkDifficultyTerrainInText)
        Me.GroupBox3.Controls.Add(Me.chkOwnerInText)
        Me.GroupBox3.Controls.Add(Me.chkDifficultyTerrainInComment)
        Me.GroupBox3.Controls.Add(Me.chkSizeInComment)
        Me.GroupBox3.Controls.Add(Me.chkNameInText)
        Me.GroupBox3.Controls.Add(Me.chkWaypointCodeInComment)
        Me.GroupBox3.Controls.Add(Me.chkHintsInComment)
        Me.GroupBox3.Controls.Add(Me.chkOwnerInComment)
        Me.GroupBox3.Controls.Add(Me.chkCachePageTextVirtualsInComment)
        Me.GroupBox3.Controls.Add(Me.chkCachePageTextInComment)
        Me.GroupBox3.Controls.Add(Me.chkNameInComment)
        Me.GroupBox3.Location = New System.Drawing.Point(464, 60)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(288, 470)
        Me.GroupBox3.TabIndex = 38
        Me.GroupBox3.TabStop = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 177)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 16)
        Me.Label6.TabIndex = 27
        Me.Label6.Text = "Cache name"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(8, 209)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(152, 16)
        Me.Label8.TabIndex = 28
        Me.Label8.Text = "Owner"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(8, 244)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 16)
        Me.Label9.TabIndex = 29
        Me.Label9.Text = "Difficulty/terrain"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(8, 276)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(152, 16)
        Me.Label10.TabIndex = 30
        Me.Label10.Text = "Cache type"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(8, 308)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 16)
        Me.Label11.TabIndex = 31
        Me.Label11.Text = "Cache size"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(8, 356)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(152, 16)
        Me.Label12.TabIndex = 32
        Me.Label12.Text = "Waypoint code"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(8, 388)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(152, 16)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "Hints"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(224, 8)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 16)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Comment"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkTypeInComment
        '
        Me.chkTypeInComment.Location = New System.Drawing.Point(248, 272)
        Me.chkTypeInComment.Name = "chkTypeInComment"
        Me.chkTypeInComment.Size = New System.Drawing.Size(24, 24)
        Me.chkTypeInComment.TabIndex = 23
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Blue
        Me.Label7.Location = New System.Drawing.Point(160, 8)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 16)
        Me.Label7.TabIndex = 25
        Me.Label7.Text = "Text"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chkHintsInText
        '
        Me.chkHintsInText.Location = New System.Drawing.Point(168, 384)
        Me.chkHintsInText.Name = "chkHintsInText"
        Me.chkHintsInText.Size = New System.Drawing.Size(24, 24)
        Me.chkHintsInText.TabIndex = 20
        '
        'chkWaypointCodeInText
        '
        Me.chkWaypointCodeInText.Location = New System.Drawing.Point(168, 352)
        Me.chkWaypointCodeInText.Name = "chkWaypointCodeInText"
        Me.chkWaypointCodeInText.Size = New System.Drawing.Size(24, 24)
        Me.chkWaypointCodeInText.TabIndex = 18
        '
        'chkSizeInText
        '
        Me.chkSizeInText.Location = New System.Drawing.Point(168, 304)
        Me.chkSizeInText.Name = "chkSizeInText"
        Me.chkSizeInText.Size = New System.Drawing.Size(24, 24)
        Me.chkSizeInText.TabIndex = 16
        '
        'chkTypeInText
        '
        Me.chkTypeInText.Location = New System.Drawing.Point(168, 272)
        Me.chkTypeInText.Name = "chkTypeInText"
        Me.chkTypeInText.Size = New System.Drawing.Size(24, 24)
        Me.chkTypeInText.TabIndex = 14
        '
        'chkDifficultyTerrainInText
        '
        Me.chkDifficultyTerrainInText.Location = New System.Drawing.Point(168, 240)
        Me.chkDifficultyTerrainInText.Name = "chkDifficultyTerrainInText"
        Me.chkDifficultyTerrainInText.Size = New System.Drawing.Size(24, 24)
        Me.chkDifficultyTerrainInText.TabIndex = 12
        '
        'chkOwnerInText
        '
        Me.chkOwnerInText.Location = New System.Drawing.Point(168, 205)
        Me.chkOwnerInText.Name = "chkOwnerInText"
        Me.chkOwnerInText.Size = New System.Drawing.Size(24, 24)
        Me.chkOwnerInText.TabIndex = 10
        '
        'cboVirtualCacheSymbol
        '
        Me.cboVirtualCacheSymbol.Location = New System.Drawing.Point(272, 335)
        Me.cboVirtualCacheSymbol.Name = "cboVirtualCacheSymbol"
        Me.cboVirtualCacheSymbol.Size = New System.Drawing.Size(168, 21)
        Me.cboVirtualCacheSymbol.TabIndex = 6
        '
        'chkDifficultyTerrainInComment
        '
        Me.chkDifficultyTerrainInComment.Location = New System.Drawing.Point(248, 240)
        Me.chkDifficultyTerrainInComment.Name = "chkDifficultyTerrainInComment"
        Me.chkDifficultyTerrainInComment.Size = New System.Drawing.Size(24, 24)
        Me.chkDifficultyTerrainInComment.TabIndex = 13
        '
        'chkSizeInComment
        '
        Me.chkSizeInComment.Location = New System.Drawing.Point(248, 304)
        Me.chkSizeInComment.Name = "chkSizeInComment"
        Me.chkSizeInComment.Size = New System.Drawing.Size(24, 24)
        Me.chkSizeInComment.TabIndex = 17
        '
        'chkNameInText
        '
        Me.chkNameInText.Location = New System.Drawing.Point(168, 173)
        Me.chkNameInText.Name = "chkNameInText"
        Me.chkNameInText.Size = New System.Drawing.Size(24, 24)
        Me.chkNameInText.TabIndex = 8
        '
        'chkWaypointCodeInComment
        '
        Me.chkWaypointCodeInComment.Checked = True
        Me.chkWaypointCodeInComment.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkWaypointCodeInComment.Location = New System.Drawing.Point(248, 352)
        Me.chkWaypointCodeInComment.Name = "chkWaypointCodeInComment"
        Me.chkWaypointCodeInComment.Size = New System.Drawing.Size(24, 24)
        Me.chkWaypointCodeInComment.TabIndex = 19
        '
        'chkHintsInComment
        '
        Me.chkHintsInComment.Checked = True
        Me.chkHintsInComment.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHintsInComment.Location = New System.Drawing.Point(248, 384)
        Me.chkHintsInComment.Name = "chkHintsInComment"
        Me.chkHintsInComment.Size = New System.Drawing.Size(24, 24)
        Me.chkHintsInComment.TabIndex = 21
        '
        'chkOwnerInComment
        '
        Me.chkOwnerInComment.Location = New System.Drawing.Point(248, 205)
        Me.chkOwnerInComment.Name = "chkOwnerInComment"
        Me.chkOwnerInComment.Size = New System.Drawing.Size(24, 24)
        Me.chkOwnerInComment.TabIndex = 11
        '
        'chkCachePageTextVirtualsInComment
        '
        Me.chkCachePageTextVirtualsInComment.Location = New System.Drawing.Point(8, 440)
        Me.chkCachePageTextVirtualsInComment.Name = "chkCachePageTextVirtualsInComment"
        Me.chkCachePageTextVirtualsInComment.Size = New System.Drawing.Size(264, 24)
        Me.chkCachePageTextVirtualsInComment.TabIndex = 24
        Me.chkCachePageTextVirtualsInComment.Text = "Cache page text (if virtual cache type)"
        '
        'chkCachePageTextInComment
        '
        Me.chkCachePageTextInComment.Location = New System.Drawing.Point(8, 412)
        Me.chkCachePageTextInComment.Name = "chkCachePageTextInComment"
        Me.chkCachePageTextInComment.Size = New System.Drawing.Size(128, 24)
        Me.chkCachePageTextInComment.TabIndex = 22
        Me.chkCachePageTextInComment.Text = "Cache page text"
        '
        'chkNameInComment
        '
        Me.chkNameInComment.Location = New System.Drawing.Point(248, 173)
        Me.chkNameInComment.Name = "chkNameInComment"
        Me.chkNameInComment.Size = New System.Drawing.Size(24, 24)
        Me.chkNameInComment.TabIndex = 9
        '
        'txtSampleWaypointComment
        '
        Me.txtSampleWaypointComment.BackColor = System.Drawing.Color.Silver
        Me.txtSampleWaypointComment.Location = New System.Drawing.Point(8, 64)
        Me.txtSampleWaypointComment.Name = "txtSampleWaypointComment"
        Me.txtSampleWaypointComment.Size = New System.Drawing.Size(272, 19)
        Me.txtSampleWaypointComment.TabIndex = 19
        '
        'Form1
        '
        Me.AcceptButton = Me.cmdConvert
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(760, 662)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.cmdChooseFileIn)
        Me.Controls.Add(Me.cmdChooseFileOut)
        Me.Controls.Add(Me.txtFileIn)
        Me.Controls.Add(Me.txtFileOut)
        Me.Controls.Add(Me.cmdConvert)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximumSize = New System.Drawing.Size(776, 701)
        Me.Name = "Form1"
        Me.Text = "Geocaching.com .GPX To Lowrance .USR/.TXT file converter"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtMultiCacheSymbol As System.Windows.Forms.Label
    Friend WithEvents txtFileIn As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFileOut As System.Windows.Forms.TextBox
    Friend WithEvents cmdConvert As System.Windows.Forms.Button
    Friend WithEvents cmdClose As System.Windows.Forms.Button
    Friend WithEvents cmdChooseFileIn As System.Windows.Forms.Button
    Friend WithEvents cmdChooseFileOut As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkUseGeocachingSpecific As System.Windows.Forms.CheckBox
    Friend WithEvents cboMultiCacheSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents cboTraditionalCacheSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents cboVirtualCacheSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents cboLetterboxHybridSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents cboEventCacheSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents cboUnknownCacheSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents chkCachePageTextVirtualsInComment As System.Windows.Forms.CheckBox
    Friend WithEvents cboCitoEventSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents cboOtherCacheSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents cboWebcamCacheSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents cboEarthcacheSymbol As System.Windows.Forms.ComboBox
    Friend WithEvents chkCachePageTextInComment As System.Windows.Forms.CheckBox
    Friend WithEvents txtEarthcacheSymbol As System.Windows.Forms.Label
    Friend WithEvents txtWebcamCacheSymbol As System.Windows.Forms.Label
    Friend WithEvents txtOtherCacheSymbol As System.Windows.Forms.Label
    Friend WithEvents chkHintsInComment As System.Windows.Forms.CheckBox
    Friend WithEvents txtCitoEventSymbol As System.Windows.Forms.Label
    Friend WithEvents txtUnknownCacheSymbol As System.Windows.Forms.Label
    Friend WithEvents txtEventCacheSymbol As System.Windows.Forms.Label
    Friend WithEvents chkNameInComment As System.Windows.Forms.CheckBox
    Friend WithEvents txtLetterboxHybridSymbol As System.Windows.Forms.Label
    Friend WithEvents txtVirtualCacheSymbol As System.Windows.Forms.Label
    Friend WithEvents txtTraditionalCacheSymbol As System.Windows.Forms.Label
    Friend WithEvents chkOwnerInComment As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSampleWaypointText As System.Windows.Forms.Label
    Friend WithEvents chkDifficultyTerrainInComment As System.Windows.Forms.CheckBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkTypeInComment As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkHintsInText As System.Windows.Forms.CheckBox
    Friend WithEvents chkWaypointCodeInText As System.Windows.Forms.CheckBox
    Friend WithEvents chkSizeInText As System.Windows.Forms.CheckBox
    Friend WithEvents chkSizeInComment As System.Windows.Forms.CheckBox
    Friend WithEvents chkTypeInText As System.Windows.Forms.CheckBox
    Friend WithEvents chkDifficultyTerrainInText As System.Windows.Forms.CheckBox
    Friend WithEvents chkOwnerInText As System.Windows.Forms.CheckBox
    Friend WithEvents chkWaypointCodeInComment As System.Windows.Forms.CheckBox
    Friend WithEvents chkNameInText As System.Windows.Forms.CheckBox
    Friend WithEvents txtSampleWaypointComment As System.Windows.Forms.Label
End Class
