<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main_Window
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Window))
        Me.availibleRoutes_ListBox = New System.Windows.Forms.ListBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.jumpRoute_ComboBox = New System.Windows.Forms.ComboBox()
        Me.CoRteName_TextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.SID_Label = New System.Windows.Forms.Label()
        Me.SID_TextBox = New System.Windows.Forms.TextBox()
        Me.RwyDep_Label = New System.Windows.Forms.Label()
        Me.RwyDep_TextBox = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ArptDep_TextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.APPRTrans_Label = New System.Windows.Forms.Label()
        Me.APPRTrans_TextBox = New System.Windows.Forms.TextBox()
        Me.RwyArrFINAL_Label = New System.Windows.Forms.Label()
        Me.RwyArrFINAL_TextBox = New System.Windows.Forms.TextBox()
        Me.STAR_Label = New System.Windows.Forms.Label()
        Me.STAR_TextBox = New System.Windows.Forms.TextBox()
        Me.ArptArr_TextBox = New System.Windows.Forms.TextBox()
        Me.RwyArr_Label = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.RwyArr_TextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.routing_TextBox = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.filename_Label = New System.Windows.Forms.Label()
        Me.fullRoute_CheckBox = New System.Windows.Forms.CheckBox()
        Me.newRoute_Button = New System.Windows.Forms.Button()
        Me.deleteRoute_Button = New System.Windows.Forms.Button()
        Me.saveRoute_Button = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FMGSiniToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetFullroute0ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetFullRoute1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.version_Label = New System.Windows.Forms.Label()
        Me.saveCoRte_Button = New System.Windows.Forms.Button()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Attention_Label = New System.Windows.Forms.Label()
        Me.newQuickRoute_Button = New System.Windows.Forms.Button()
        Me.websites_GroupBox = New System.Windows.Forms.GroupBox()
        Me.link1_Button = New System.Windows.Forms.Button()
        Me.link2_Button = New System.Windows.Forms.Button()
        Me.link3_Button = New System.Windows.Forms.Button()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.websites_GroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'availibleRoutes_ListBox
        '
        Me.availibleRoutes_ListBox.FormattingEnabled = True
        Me.availibleRoutes_ListBox.HorizontalScrollbar = True
        Me.availibleRoutes_ListBox.ItemHeight = 14
        Me.availibleRoutes_ListBox.Location = New System.Drawing.Point(6, 19)
        Me.availibleRoutes_ListBox.Name = "availibleRoutes_ListBox"
        Me.availibleRoutes_ListBox.ScrollAlwaysVisible = True
        Me.availibleRoutes_ListBox.Size = New System.Drawing.Size(769, 186)
        Me.availibleRoutes_ListBox.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.jumpRoute_ComboBox)
        Me.GroupBox1.Controls.Add(Me.availibleRoutes_ListBox)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 55)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(789, 258)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Availible Routes"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(543, 220)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 14)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Jump to Route:"
        '
        'jumpRoute_ComboBox
        '
        Me.jumpRoute_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.jumpRoute_ComboBox.FormattingEnabled = True
        Me.jumpRoute_ComboBox.Location = New System.Drawing.Point(654, 220)
        Me.jumpRoute_ComboBox.Name = "jumpRoute_ComboBox"
        Me.jumpRoute_ComboBox.Size = New System.Drawing.Size(121, 22)
        Me.jumpRoute_ComboBox.Sorted = True
        Me.jumpRoute_ComboBox.TabIndex = 3
        '
        'CoRteName_TextBox
        '
        Me.CoRteName_TextBox.Location = New System.Drawing.Point(6, 19)
        Me.CoRteName_TextBox.Name = "CoRteName_TextBox"
        Me.CoRteName_TextBox.Size = New System.Drawing.Size(100, 20)
        Me.CoRteName_TextBox.TabIndex = 0
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.SID_Label)
        Me.GroupBox3.Controls.Add(Me.SID_TextBox)
        Me.GroupBox3.Controls.Add(Me.RwyDep_Label)
        Me.GroupBox3.Controls.Add(Me.RwyDep_TextBox)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.ArptDep_TextBox)
        Me.GroupBox3.Location = New System.Drawing.Point(149, 319)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(220, 109)
        Me.GroupBox3.TabIndex = 6
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Departure"
        '
        'SID_Label
        '
        Me.SID_Label.AutoSize = True
        Me.SID_Label.Location = New System.Drawing.Point(61, 71)
        Me.SID_Label.Name = "SID_Label"
        Me.SID_Label.Size = New System.Drawing.Size(28, 14)
        Me.SID_Label.TabIndex = 5
        Me.SID_Label.Text = "SID"
        '
        'SID_TextBox
        '
        Me.SID_TextBox.Location = New System.Drawing.Point(95, 71)
        Me.SID_TextBox.Name = "SID_TextBox"
        Me.SID_TextBox.Size = New System.Drawing.Size(100, 20)
        Me.SID_TextBox.TabIndex = 4
        '
        'RwyDep_Label
        '
        Me.RwyDep_Label.AutoSize = True
        Me.RwyDep_Label.Location = New System.Drawing.Point(40, 45)
        Me.RwyDep_Label.Name = "RwyDep_Label"
        Me.RwyDep_Label.Size = New System.Drawing.Size(49, 14)
        Me.RwyDep_Label.TabIndex = 3
        Me.RwyDep_Label.Text = "Runway"
        '
        'RwyDep_TextBox
        '
        Me.RwyDep_TextBox.Location = New System.Drawing.Point(95, 45)
        Me.RwyDep_TextBox.Name = "RwyDep_TextBox"
        Me.RwyDep_TextBox.Size = New System.Drawing.Size(100, 20)
        Me.RwyDep_TextBox.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(54, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 14)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "ICAO"
        '
        'ArptDep_TextBox
        '
        Me.ArptDep_TextBox.Location = New System.Drawing.Point(95, 19)
        Me.ArptDep_TextBox.Name = "ArptDep_TextBox"
        Me.ArptDep_TextBox.Size = New System.Drawing.Size(100, 20)
        Me.ArptDep_TextBox.TabIndex = 1
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.APPRTrans_Label)
        Me.GroupBox4.Controls.Add(Me.APPRTrans_TextBox)
        Me.GroupBox4.Controls.Add(Me.RwyArrFINAL_Label)
        Me.GroupBox4.Controls.Add(Me.RwyArrFINAL_TextBox)
        Me.GroupBox4.Controls.Add(Me.STAR_Label)
        Me.GroupBox4.Controls.Add(Me.STAR_TextBox)
        Me.GroupBox4.Controls.Add(Me.ArptArr_TextBox)
        Me.GroupBox4.Controls.Add(Me.RwyArr_Label)
        Me.GroupBox4.Controls.Add(Me.Label6)
        Me.GroupBox4.Controls.Add(Me.RwyArr_TextBox)
        Me.GroupBox4.Location = New System.Drawing.Point(375, 319)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(430, 109)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Arrival"
        '
        'APPRTrans_Label
        '
        Me.APPRTrans_Label.AutoSize = True
        Me.APPRTrans_Label.Location = New System.Drawing.Point(233, 45)
        Me.APPRTrans_Label.Name = "APPRTrans_Label"
        Me.APPRTrans_Label.Size = New System.Drawing.Size(77, 14)
        Me.APPRTrans_Label.TabIndex = 15
        Me.APPRTrans_Label.Text = "Transition"
        '
        'APPRTrans_TextBox
        '
        Me.APPRTrans_TextBox.Location = New System.Drawing.Point(316, 45)
        Me.APPRTrans_TextBox.Name = "APPRTrans_TextBox"
        Me.APPRTrans_TextBox.Size = New System.Drawing.Size(100, 20)
        Me.APPRTrans_TextBox.TabIndex = 8
        '
        'RwyArrFINAL_Label
        '
        Me.RwyArrFINAL_Label.AutoSize = True
        Me.RwyArrFINAL_Label.Location = New System.Drawing.Point(219, 16)
        Me.RwyArrFINAL_Label.Name = "RwyArrFINAL_Label"
        Me.RwyArrFINAL_Label.Size = New System.Drawing.Size(91, 14)
        Me.RwyArrFINAL_Label.TabIndex = 13
        Me.RwyArrFINAL_Label.Text = "Rwy. Arrival"
        '
        'RwyArrFINAL_TextBox
        '
        Me.RwyArrFINAL_TextBox.Location = New System.Drawing.Point(316, 16)
        Me.RwyArrFINAL_TextBox.Name = "RwyArrFINAL_TextBox"
        Me.RwyArrFINAL_TextBox.Size = New System.Drawing.Size(100, 20)
        Me.RwyArrFINAL_TextBox.TabIndex = 6
        '
        'STAR_Label
        '
        Me.STAR_Label.AutoSize = True
        Me.STAR_Label.Location = New System.Drawing.Point(76, 68)
        Me.STAR_Label.Name = "STAR_Label"
        Me.STAR_Label.Size = New System.Drawing.Size(35, 14)
        Me.STAR_Label.TabIndex = 11
        Me.STAR_Label.Text = "STAR"
        '
        'STAR_TextBox
        '
        Me.STAR_TextBox.Location = New System.Drawing.Point(117, 68)
        Me.STAR_TextBox.Name = "STAR_TextBox"
        Me.STAR_TextBox.Size = New System.Drawing.Size(100, 20)
        Me.STAR_TextBox.TabIndex = 7
        '
        'ArptArr_TextBox
        '
        Me.ArptArr_TextBox.Location = New System.Drawing.Point(117, 16)
        Me.ArptArr_TextBox.Name = "ArptArr_TextBox"
        Me.ArptArr_TextBox.Size = New System.Drawing.Size(100, 20)
        Me.ArptArr_TextBox.TabIndex = 2
        '
        'RwyArr_Label
        '
        Me.RwyArr_Label.AutoSize = True
        Me.RwyArr_Label.Location = New System.Drawing.Point(62, 42)
        Me.RwyArr_Label.Name = "RwyArr_Label"
        Me.RwyArr_Label.Size = New System.Drawing.Size(49, 14)
        Me.RwyArr_Label.TabIndex = 9
        Me.RwyArr_Label.Text = "Runway"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(76, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 14)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "ICAO"
        '
        'RwyArr_TextBox
        '
        Me.RwyArr_TextBox.Location = New System.Drawing.Point(117, 42)
        Me.RwyArr_TextBox.Name = "RwyArr_TextBox"
        Me.RwyArr_TextBox.Size = New System.Drawing.Size(100, 20)
        Me.RwyArr_TextBox.TabIndex = 5
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.routing_TextBox)
        Me.GroupBox5.Location = New System.Drawing.Point(16, 493)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(789, 100)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Routing"
        '
        'routing_TextBox
        '
        Me.routing_TextBox.Location = New System.Drawing.Point(6, 19)
        Me.routing_TextBox.Multiline = True
        Me.routing_TextBox.Name = "routing_TextBox"
        Me.routing_TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Horizontal
        Me.routing_TextBox.Size = New System.Drawing.Size(769, 75)
        Me.routing_TextBox.TabIndex = 10
        Me.routing_TextBox.Tag = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CoRteName_TextBox)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 319)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(125, 55)
        Me.GroupBox2.TabIndex = 8
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Route Name"
        '
        'filename_Label
        '
        Me.filename_Label.Location = New System.Drawing.Point(13, 38)
        Me.filename_Label.Name = "filename_Label"
        Me.filename_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.filename_Label.Size = New System.Drawing.Size(790, 14)
        Me.filename_Label.TabIndex = 9
        Me.filename_Label.Text = "< filename >"
        Me.filename_Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fullRoute_CheckBox
        '
        Me.fullRoute_CheckBox.AutoSize = True
        Me.fullRoute_CheckBox.Checked = True
        Me.fullRoute_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.fullRoute_CheckBox.Enabled = False
        Me.fullRoute_CheckBox.Location = New System.Drawing.Point(22, 392)
        Me.fullRoute_CheckBox.Name = "fullRoute_CheckBox"
        Me.fullRoute_CheckBox.Size = New System.Drawing.Size(96, 18)
        Me.fullRoute_CheckBox.TabIndex = 9
        Me.fullRoute_CheckBox.Text = "Full Route"
        Me.fullRoute_CheckBox.UseVisualStyleBackColor = True
        '
        'newRoute_Button
        '
        Me.newRoute_Button.Location = New System.Drawing.Point(16, 612)
        Me.newRoute_Button.Name = "newRoute_Button"
        Me.newRoute_Button.Size = New System.Drawing.Size(85, 33)
        Me.newRoute_Button.TabIndex = 11
        Me.newRoute_Button.Text = "New Route"
        Me.newRoute_Button.UseVisualStyleBackColor = True
        '
        'deleteRoute_Button
        '
        Me.deleteRoute_Button.Location = New System.Drawing.Point(375, 612)
        Me.deleteRoute_Button.Name = "deleteRoute_Button"
        Me.deleteRoute_Button.Size = New System.Drawing.Size(107, 33)
        Me.deleteRoute_Button.TabIndex = 12
        Me.deleteRoute_Button.Text = "Delete Route"
        Me.deleteRoute_Button.UseVisualStyleBackColor = True
        '
        'saveRoute_Button
        '
        Me.saveRoute_Button.Location = New System.Drawing.Point(233, 612)
        Me.saveRoute_Button.Name = "saveRoute_Button"
        Me.saveRoute_Button.Size = New System.Drawing.Size(107, 33)
        Me.saveRoute_Button.TabIndex = 13
        Me.saveRoute_Button.Text = "Save Route"
        Me.saveRoute_Button.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(816, 24)
        Me.MenuStrip1.TabIndex = 14
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetFileToolStripMenuItem, Me.OpenFileToolStripMenuItem, Me.SaveFileToolStripMenuItem, Me.QuitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ResetFileToolStripMenuItem
        '
        Me.ResetFileToolStripMenuItem.Name = "ResetFileToolStripMenuItem"
        Me.ResetFileToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.ResetFileToolStripMenuItem.Text = "Reset File"
        '
        'OpenFileToolStripMenuItem
        '
        Me.OpenFileToolStripMenuItem.Name = "OpenFileToolStripMenuItem"
        Me.OpenFileToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.OpenFileToolStripMenuItem.Text = "Open File"
        '
        'SaveFileToolStripMenuItem
        '
        Me.SaveFileToolStripMenuItem.Name = "SaveFileToolStripMenuItem"
        Me.SaveFileToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.SaveFileToolStripMenuItem.Text = "Save File"
        '
        'QuitToolStripMenuItem
        '
        Me.QuitToolStripMenuItem.Name = "QuitToolStripMenuItem"
        Me.QuitToolStripMenuItem.Size = New System.Drawing.Size(124, 22)
        Me.QuitToolStripMenuItem.Text = "Quit"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FMGSiniToolStripMenuItem})
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(61, 20)
        Me.OptionsToolStripMenuItem.Text = "Options"
        '
        'FMGSiniToolStripMenuItem
        '
        Me.FMGSiniToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetFullroute0ToolStripMenuItem, Me.SetFullRoute1ToolStripMenuItem})
        Me.FMGSiniToolStripMenuItem.Name = "FMGSiniToolStripMenuItem"
        Me.FMGSiniToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.FMGSiniToolStripMenuItem.Text = "FMGS.ini"
        '
        'SetFullroute0ToolStripMenuItem
        '
        Me.SetFullroute0ToolStripMenuItem.Name = "SetFullroute0ToolStripMenuItem"
        Me.SetFullroute0ToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.SetFullroute0ToolStripMenuItem.Text = "Set FullRoute=0"
        '
        'SetFullRoute1ToolStripMenuItem
        '
        Me.SetFullRoute1ToolStripMenuItem.Name = "SetFullRoute1ToolStripMenuItem"
        Me.SetFullRoute1ToolStripMenuItem.Size = New System.Drawing.Size(157, 22)
        Me.SetFullRoute1ToolStripMenuItem.Text = "Set FullRoute=1"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(52, 20)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'version_Label
        '
        Me.version_Label.Location = New System.Drawing.Point(13, 24)
        Me.version_Label.Name = "version_Label"
        Me.version_Label.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.version_Label.Size = New System.Drawing.Size(790, 14)
        Me.version_Label.TabIndex = 15
        Me.version_Label.Text = "< version >"
        Me.version_Label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'saveCoRte_Button
        '
        Me.saveCoRte_Button.Location = New System.Drawing.Point(653, 612)
        Me.saveCoRte_Button.Name = "saveCoRte_Button"
        Me.saveCoRte_Button.Size = New System.Drawing.Size(152, 33)
        Me.saveCoRte_Button.TabIndex = 16
        Me.saveCoRte_Button.Text = "Save to corte.txt"
        Me.saveCoRte_Button.UseVisualStyleBackColor = True
        '
        'Attention_Label
        '
        Me.Attention_Label.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Attention_Label.Location = New System.Drawing.Point(13, 659)
        Me.Attention_Label.Name = "Attention_Label"
        Me.Attention_Label.Size = New System.Drawing.Size(792, 24)
        Me.Attention_Label.TabIndex = 17
        Me.Attention_Label.Text = "Attention: Please verify that every input is valid at your current AIRAC!"
        Me.Attention_Label.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'newQuickRoute_Button
        '
        Me.newQuickRoute_Button.Location = New System.Drawing.Point(107, 612)
        Me.newQuickRoute_Button.Name = "newQuickRoute_Button"
        Me.newQuickRoute_Button.Size = New System.Drawing.Size(120, 33)
        Me.newQuickRoute_Button.TabIndex = 18
        Me.newQuickRoute_Button.Text = "New Quick Route"
        Me.newQuickRoute_Button.UseVisualStyleBackColor = True
        '
        'websites_GroupBox
        '
        Me.websites_GroupBox.Controls.Add(Me.link1_Button)
        Me.websites_GroupBox.Controls.Add(Me.link2_Button)
        Me.websites_GroupBox.Controls.Add(Me.link3_Button)
        Me.websites_GroupBox.Location = New System.Drawing.Point(17, 434)
        Me.websites_GroupBox.Name = "websites_GroupBox"
        Me.websites_GroupBox.Size = New System.Drawing.Size(788, 53)
        Me.websites_GroupBox.TabIndex = 20
        Me.websites_GroupBox.TabStop = False
        Me.websites_GroupBox.Text = "Usefull Routing Websites"
        '
        'link1_Button
        '
        Me.link1_Button.Location = New System.Drawing.Point(5, 18)
        Me.link1_Button.Name = "link1_Button"
        Me.link1_Button.Size = New System.Drawing.Size(134, 23)
        Me.link1_Button.TabIndex = 23
        Me.link1_Button.Text = "www.vatroute.net"
        Me.link1_Button.UseVisualStyleBackColor = True
        '
        'link2_Button
        '
        Me.link2_Button.Location = New System.Drawing.Point(294, 18)
        Me.link2_Button.Name = "link2_Button"
        Me.link2_Button.Size = New System.Drawing.Size(197, 23)
        Me.link2_Button.TabIndex = 22
        Me.link2_Button.Text = "rfinder.asalink.net/free/"
        Me.link2_Button.UseVisualStyleBackColor = True
        '
        'link3_Button
        '
        Me.link3_Button.Location = New System.Drawing.Point(635, 19)
        Me.link3_Button.Name = "link3_Button"
        Me.link3_Button.Size = New System.Drawing.Size(139, 23)
        Me.link3_Button.TabIndex = 21
        Me.link3_Button.Text = "www.edi-gla.co.uk"
        Me.link3_Button.UseVisualStyleBackColor = True
        '
        'Main_Window
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(816, 688)
        Me.Controls.Add(Me.websites_GroupBox)
        Me.Controls.Add(Me.newQuickRoute_Button)
        Me.Controls.Add(Me.Attention_Label)
        Me.Controls.Add(Me.saveCoRte_Button)
        Me.Controls.Add(Me.version_Label)
        Me.Controls.Add(Me.saveRoute_Button)
        Me.Controls.Add(Me.deleteRoute_Button)
        Me.Controls.Add(Me.newRoute_Button)
        Me.Controls.Add(Me.fullRoute_CheckBox)
        Me.Controls.Add(Me.filename_Label)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Courier New", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Main_Window"
        Me.Text = "AXE - Company Route Editor"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.websites_GroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents availibleRoutes_ListBox As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents CoRteName_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ArptDep_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents routing_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents SID_Label As System.Windows.Forms.Label
    Friend WithEvents SID_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents RwyDep_Label As System.Windows.Forms.Label
    Friend WithEvents RwyDep_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents APPRTrans_Label As System.Windows.Forms.Label
    Friend WithEvents APPRTrans_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents RwyArrFINAL_Label As System.Windows.Forms.Label
    Friend WithEvents RwyArrFINAL_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents STAR_Label As System.Windows.Forms.Label
    Friend WithEvents STAR_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ArptArr_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents RwyArr_Label As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents RwyArr_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents filename_Label As System.Windows.Forms.Label
    Friend WithEvents fullRoute_CheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents newRoute_Button As System.Windows.Forms.Button
    Friend WithEvents deleteRoute_Button As System.Windows.Forms.Button
    Friend WithEvents saveRoute_Button As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents version_Label As System.Windows.Forms.Label
    Friend WithEvents saveCoRte_Button As System.Windows.Forms.Button
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents Attention_Label As System.Windows.Forms.Label
    Friend WithEvents ResetFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents newQuickRoute_Button As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents jumpRoute_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents websites_GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents link2_Button As System.Windows.Forms.Button
    Friend WithEvents link3_Button As System.Windows.Forms.Button
    Friend WithEvents link1_Button As System.Windows.Forms.Button
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FMGSiniToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetFullroute0ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetFullRoute1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
