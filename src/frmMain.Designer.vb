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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.szModes = New C1.Win.C1Sizer.C1Sizer
        Me.pnlSubModes = New System.Windows.Forms.Panel
        Me.lvwSubModes = New System.Windows.Forms.ListView
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlModes = New System.Windows.Forms.Panel
        Me.lvwModes = New System.Windows.Forms.ListView
        Me.Label1 = New System.Windows.Forms.Label
        Me.szConstraints = New C1.Win.C1Sizer.C1Sizer
        Me.pnlConstraintName = New System.Windows.Forms.Panel
        Me.lvwConstraints = New System.Windows.Forms.ListView
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnlConstraintType = New System.Windows.Forms.Panel
        Me.lvwConstraintTypes = New System.Windows.Forms.ListView
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlConstraintLocation = New System.Windows.Forms.Panel
        Me.lvwConstraintLocations = New System.Windows.Forms.ListView
        Me.Label4 = New System.Windows.Forms.Label
        Me.szSolutions = New C1.Win.C1Sizer.C1Sizer
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.grdDetails = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label8 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.btnLink = New System.Windows.Forms.Button
        Me.lvwImplementedProjects = New System.Windows.Forms.ListView
        Me.Label9 = New System.Windows.Forms.Label
        Me.szImprovements = New C1.Win.C1Sizer.C1Sizer
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lvwImprovementTypes = New System.Windows.Forms.ListView
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlPublic = New System.Windows.Forms.Panel
        Me.lvwImprovements = New System.Windows.Forms.ListView
        Me.Label6 = New System.Windows.Forms.Label
        Me.objWizard = New Crownwood.DotNetMagic.Controls.WizardControl
        Me.pgeWelcome = New Crownwood.DotNetMagic.Controls.WizardPage
        Me.szWelcome = New C1.Win.C1Sizer.C1Sizer
        Me.Panel6 = New System.Windows.Forms.Panel
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.Panel5 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtWelcome = New System.Windows.Forms.TextBox
        Me.pgeMethod = New Crownwood.DotNetMagic.Controls.WizardPage
        Me.szMethod = New C1.Win.C1Sizer.C1Sizer
        Me.pnlQuery = New System.Windows.Forms.Panel
        Me.cboProjects = New System.Windows.Forms.ComboBox
        Me.cboImprovements = New System.Windows.Forms.ComboBox
        Me.cboConstraints = New System.Windows.Forms.ComboBox
        Me.optProjects = New System.Windows.Forms.RadioButton
        Me.optImprovements = New System.Windows.Forms.RadioButton
        Me.optConstraints = New System.Windows.Forms.RadioButton
        Me.Label11 = New System.Windows.Forms.Label
        Me.Panel7 = New System.Windows.Forms.Panel
        Me.optQuery = New System.Windows.Forms.RadioButton
        Me.optWizard = New System.Windows.Forms.RadioButton
        Me.Label10 = New System.Windows.Forms.Label
        Me.pgeModes = New Crownwood.DotNetMagic.Controls.WizardPage
        Me.pgeConstraints = New Crownwood.DotNetMagic.Controls.WizardPage
        Me.pgeImprovements = New Crownwood.DotNetMagic.Controls.WizardPage
        Me.pgeSolutions = New Crownwood.DotNetMagic.Controls.WizardPage
        CType(Me.szModes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szModes.SuspendLayout()
        Me.pnlSubModes.SuspendLayout()
        Me.pnlModes.SuspendLayout()
        CType(Me.szConstraints, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szConstraints.SuspendLayout()
        Me.pnlConstraintName.SuspendLayout()
        Me.pnlConstraintType.SuspendLayout()
        Me.pnlConstraintLocation.SuspendLayout()
        CType(Me.szSolutions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szSolutions.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.szImprovements, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szImprovements.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlPublic.SuspendLayout()
        CType(Me.szWelcome, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szWelcome.SuspendLayout()
        Me.Panel6.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel5.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        CType(Me.szMethod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.szMethod.SuspendLayout()
        Me.pnlQuery.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.SuspendLayout()
        '
        'szModes
        '
        Me.szModes.Controls.Add(Me.pnlSubModes)
        Me.szModes.Controls.Add(Me.pnlModes)
        Me.szModes.GridDefinition = "96.958174904943:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "48.2328482328482:False:False;49.2723492723493:False:False;"
        Me.szModes.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.szModes.Location = New System.Drawing.Point(6, 6)
        Me.szModes.Name = "szModes"
        Me.szModes.Size = New System.Drawing.Size(481, 263)
        Me.szModes.TabIndex = 3
        Me.szModes.TabStop = False
        '
        'pnlSubModes
        '
        Me.pnlSubModes.Controls.Add(Me.lvwSubModes)
        Me.pnlSubModes.Controls.Add(Me.Label2)
        Me.pnlSubModes.Location = New System.Drawing.Point(240, 4)
        Me.pnlSubModes.Name = "pnlSubModes"
        Me.pnlSubModes.Size = New System.Drawing.Size(237, 255)
        Me.pnlSubModes.TabIndex = 9
        '
        'lvwSubModes
        '
        Me.lvwSubModes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwSubModes.FullRowSelect = True
        Me.lvwSubModes.Location = New System.Drawing.Point(6, 27)
        Me.lvwSubModes.MultiSelect = False
        Me.lvwSubModes.Name = "lvwSubModes"
        Me.lvwSubModes.ShowGroups = False
        Me.lvwSubModes.ShowItemToolTips = True
        Me.lvwSubModes.Size = New System.Drawing.Size(222, 210)
        Me.lvwSubModes.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwSubModes.TabIndex = 3
        Me.lvwSubModes.UseCompatibleStateImageBehavior = False
        Me.lvwSubModes.View = System.Windows.Forms.View.List
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 11)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Mode subcategory:"
        '
        'pnlModes
        '
        Me.pnlModes.Controls.Add(Me.lvwModes)
        Me.pnlModes.Controls.Add(Me.Label1)
        Me.pnlModes.Location = New System.Drawing.Point(4, 4)
        Me.pnlModes.Name = "pnlModes"
        Me.pnlModes.Size = New System.Drawing.Size(232, 255)
        Me.pnlModes.TabIndex = 8
        '
        'lvwModes
        '
        Me.lvwModes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwModes.FullRowSelect = True
        Me.lvwModes.HideSelection = False
        Me.lvwModes.Location = New System.Drawing.Point(6, 27)
        Me.lvwModes.MultiSelect = False
        Me.lvwModes.Name = "lvwModes"
        Me.lvwModes.ShowGroups = False
        Me.lvwModes.ShowItemToolTips = True
        Me.lvwModes.Size = New System.Drawing.Size(223, 210)
        Me.lvwModes.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwModes.TabIndex = 2
        Me.lvwModes.UseCompatibleStateImageBehavior = False
        Me.lvwModes.View = System.Windows.Forms.View.List
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(92, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Mode of Interest:"
        '
        'szConstraints
        '
        Me.szConstraints.Controls.Add(Me.pnlConstraintName)
        Me.szConstraints.Controls.Add(Me.pnlConstraintType)
        Me.szConstraints.Controls.Add(Me.pnlConstraintLocation)
        Me.szConstraints.GridDefinition = "44.4866920152091:False:False;50.9505703422053:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "48.024948024948:False:False;49.4802494802495:False:False;"
        Me.szConstraints.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.szConstraints.Location = New System.Drawing.Point(6, 6)
        Me.szConstraints.Name = "szConstraints"
        Me.szConstraints.Size = New System.Drawing.Size(481, 263)
        Me.szConstraints.TabIndex = 9
        Me.szConstraints.TabStop = False
        '
        'pnlConstraintName
        '
        Me.pnlConstraintName.Controls.Add(Me.lvwConstraints)
        Me.pnlConstraintName.Controls.Add(Me.Label5)
        Me.pnlConstraintName.Location = New System.Drawing.Point(239, 4)
        Me.pnlConstraintName.Name = "pnlConstraintName"
        Me.pnlConstraintName.Size = New System.Drawing.Size(238, 255)
        Me.pnlConstraintName.TabIndex = 16
        '
        'lvwConstraints
        '
        Me.lvwConstraints.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwConstraints.FullRowSelect = True
        Me.lvwConstraints.Location = New System.Drawing.Point(6, 27)
        Me.lvwConstraints.MultiSelect = False
        Me.lvwConstraints.Name = "lvwConstraints"
        Me.lvwConstraints.ShowGroups = False
        Me.lvwConstraints.ShowItemToolTips = True
        Me.lvwConstraints.Size = New System.Drawing.Size(223, 210)
        Me.lvwConstraints.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwConstraints.TabIndex = 4
        Me.lvwConstraints.UseCompatibleStateImageBehavior = False
        Me.lvwConstraints.View = System.Windows.Forms.View.List
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 11)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "Constraint Name:"
        '
        'pnlConstraintType
        '
        Me.pnlConstraintType.Controls.Add(Me.lvwConstraintTypes)
        Me.pnlConstraintType.Controls.Add(Me.Label3)
        Me.pnlConstraintType.Location = New System.Drawing.Point(4, 125)
        Me.pnlConstraintType.Name = "pnlConstraintType"
        Me.pnlConstraintType.Size = New System.Drawing.Size(231, 134)
        Me.pnlConstraintType.TabIndex = 15
        '
        'lvwConstraintTypes
        '
        Me.lvwConstraintTypes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwConstraintTypes.FullRowSelect = True
        Me.lvwConstraintTypes.Location = New System.Drawing.Point(6, 28)
        Me.lvwConstraintTypes.MultiSelect = False
        Me.lvwConstraintTypes.Name = "lvwConstraintTypes"
        Me.lvwConstraintTypes.ShowGroups = False
        Me.lvwConstraintTypes.ShowItemToolTips = True
        Me.lvwConstraintTypes.Size = New System.Drawing.Size(222, 88)
        Me.lvwConstraintTypes.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwConstraintTypes.TabIndex = 4
        Me.lvwConstraintTypes.UseCompatibleStateImageBehavior = False
        Me.lvwConstraintTypes.View = System.Windows.Forms.View.List
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "Constraint Type:"
        '
        'pnlConstraintLocation
        '
        Me.pnlConstraintLocation.Controls.Add(Me.lvwConstraintLocations)
        Me.pnlConstraintLocation.Controls.Add(Me.Label4)
        Me.pnlConstraintLocation.Location = New System.Drawing.Point(4, 4)
        Me.pnlConstraintLocation.Name = "pnlConstraintLocation"
        Me.pnlConstraintLocation.Size = New System.Drawing.Size(231, 117)
        Me.pnlConstraintLocation.TabIndex = 14
        '
        'lvwConstraintLocations
        '
        Me.lvwConstraintLocations.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwConstraintLocations.FullRowSelect = True
        Me.lvwConstraintLocations.Location = New System.Drawing.Point(6, 27)
        Me.lvwConstraintLocations.MultiSelect = False
        Me.lvwConstraintLocations.Name = "lvwConstraintLocations"
        Me.lvwConstraintLocations.ShowGroups = False
        Me.lvwConstraintLocations.ShowItemToolTips = True
        Me.lvwConstraintLocations.Size = New System.Drawing.Size(222, 74)
        Me.lvwConstraintLocations.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwConstraintLocations.TabIndex = 3
        Me.lvwConstraintLocations.UseCompatibleStateImageBehavior = False
        Me.lvwConstraintLocations.View = System.Windows.Forms.View.List
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 11)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 13)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Constraint Location:"
        '
        'szSolutions
        '
        Me.szSolutions.Controls.Add(Me.Panel2)
        Me.szSolutions.Controls.Add(Me.Panel3)
        Me.szSolutions.GridDefinition = "33.8403041825095:False:False;61.5969581749049:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "98.3367983367983:False:False;"
        Me.szSolutions.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.szSolutions.Location = New System.Drawing.Point(6, 6)
        Me.szSolutions.Name = "szSolutions"
        Me.szSolutions.Size = New System.Drawing.Size(481, 263)
        Me.szSolutions.TabIndex = 6
        Me.szSolutions.TabStop = False
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.grdDetails)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Location = New System.Drawing.Point(4, 97)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(473, 162)
        Me.Panel2.TabIndex = 13
        '
        'grdDetails
        '
        Me.grdDetails.AllowEditing = False
        Me.grdDetails.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.grdDetails.ColumnInfo = "2,0,0,0,0,80,Columns:0{Width:150;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Style:""TextAlign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.grdDetails.ExtendLastCol = True
        Me.grdDetails.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grdDetails.Location = New System.Drawing.Point(6, 32)
        Me.grdDetails.Name = "grdDetails"
        Me.grdDetails.Rows.Count = 0
        Me.grdDetails.Rows.DefaultSize = 16
        Me.grdDetails.Rows.Fixed = 0
        Me.grdDetails.Size = New System.Drawing.Size(464, 126)
        Me.grdDetails.StyleInfo = resources.GetString("grdDetails.StyleInfo")
        Me.grdDetails.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 11)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(85, 13)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Projects Details:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.btnLink)
        Me.Panel3.Controls.Add(Me.lvwImplementedProjects)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Location = New System.Drawing.Point(4, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(473, 89)
        Me.Panel3.TabIndex = 12
        '
        'btnLink
        '
        Me.btnLink.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnLink.Location = New System.Drawing.Point(395, 27)
        Me.btnLink.Name = "btnLink"
        Me.btnLink.Size = New System.Drawing.Size(75, 23)
        Me.btnLink.TabIndex = 8
        Me.btnLink.Text = "Links"
        Me.btnLink.UseVisualStyleBackColor = True
        '
        'lvwImplementedProjects
        '
        Me.lvwImplementedProjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwImplementedProjects.FullRowSelect = True
        Me.lvwImplementedProjects.Location = New System.Drawing.Point(6, 27)
        Me.lvwImplementedProjects.Name = "lvwImplementedProjects"
        Me.lvwImplementedProjects.ShowGroups = False
        Me.lvwImplementedProjects.ShowItemToolTips = True
        Me.lvwImplementedProjects.Size = New System.Drawing.Size(386, 48)
        Me.lvwImplementedProjects.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwImplementedProjects.TabIndex = 6
        Me.lvwImplementedProjects.UseCompatibleStateImageBehavior = False
        Me.lvwImplementedProjects.View = System.Windows.Forms.View.List
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(3, 11)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(115, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Implemented Projects:"
        '
        'szImprovements
        '
        Me.szImprovements.Controls.Add(Me.Panel1)
        Me.szImprovements.Controls.Add(Me.pnlPublic)
        Me.szImprovements.GridDefinition = "96.958174904943:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "48.2328482328482:False:False;49.2723492723493:False:False;"
        Me.szImprovements.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.szImprovements.Location = New System.Drawing.Point(6, 6)
        Me.szImprovements.Name = "szImprovements"
        Me.szImprovements.Size = New System.Drawing.Size(481, 263)
        Me.szImprovements.TabIndex = 5
        Me.szImprovements.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lvwImprovementTypes)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(232, 255)
        Me.Panel1.TabIndex = 11
        '
        'lvwImprovementTypes
        '
        Me.lvwImprovementTypes.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwImprovementTypes.FullRowSelect = True
        Me.lvwImprovementTypes.Location = New System.Drawing.Point(6, 27)
        Me.lvwImprovementTypes.MultiSelect = False
        Me.lvwImprovementTypes.Name = "lvwImprovementTypes"
        Me.lvwImprovementTypes.ShowGroups = False
        Me.lvwImprovementTypes.ShowItemToolTips = True
        Me.lvwImprovementTypes.Size = New System.Drawing.Size(223, 211)
        Me.lvwImprovementTypes.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwImprovementTypes.TabIndex = 5
        Me.lvwImprovementTypes.UseCompatibleStateImageBehavior = False
        Me.lvwImprovementTypes.View = System.Windows.Forms.View.List
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 11)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "Improvement Type:"
        '
        'pnlPublic
        '
        Me.pnlPublic.Controls.Add(Me.lvwImprovements)
        Me.pnlPublic.Controls.Add(Me.Label6)
        Me.pnlPublic.Location = New System.Drawing.Point(240, 4)
        Me.pnlPublic.Name = "pnlPublic"
        Me.pnlPublic.Size = New System.Drawing.Size(237, 255)
        Me.pnlPublic.TabIndex = 10
        '
        'lvwImprovements
        '
        Me.lvwImprovements.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvwImprovements.FullRowSelect = True
        Me.lvwImprovements.Location = New System.Drawing.Point(6, 27)
        Me.lvwImprovements.Name = "lvwImprovements"
        Me.lvwImprovements.ShowGroups = False
        Me.lvwImprovements.ShowItemToolTips = True
        Me.lvwImprovements.Size = New System.Drawing.Size(222, 211)
        Me.lvwImprovements.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lvwImprovements.TabIndex = 6
        Me.lvwImprovements.UseCompatibleStateImageBehavior = False
        Me.lvwImprovements.View = System.Windows.Forms.View.List
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 11)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Improvements:"
        '
        'objWizard
        '
        Me.objWizard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.objWizard.HeaderPanel.BackColor = System.Drawing.SystemColors.Window
        Me.objWizard.HeaderPanel.Dock = System.Windows.Forms.DockStyle.Top
        Me.objWizard.HeaderPanel.Location = New System.Drawing.Point(0, 0)
        Me.objWizard.HeaderPanel.Name = "_panelTop"
        Me.objWizard.HeaderPanel.Size = New System.Drawing.Size(492, 94)
        Me.objWizard.HeaderPanel.TabIndex = 1
        Me.objWizard.Location = New System.Drawing.Point(0, 0)
        Me.objWizard.Name = "objWizard"
        Me.objWizard.Picture = Nothing
        Me.objWizard.SelectedIndex = 0
        Me.objWizard.ShowFinishButton = Crownwood.DotNetMagic.Controls.Status.No
        Me.objWizard.Size = New System.Drawing.Size(492, 416)
        Me.objWizard.Style = Crownwood.DotNetMagic.Common.VisualStyle.IDE
        Me.objWizard.TabIndex = 1
        Me.objWizard.Title = ""
        Me.objWizard.TrailerPanel.BackColor = System.Drawing.SystemColors.Control
        Me.objWizard.TrailerPanel.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.objWizard.TrailerPanel.Location = New System.Drawing.Point(0, 368)
        Me.objWizard.TrailerPanel.Name = "_panelBottom"
        Me.objWizard.TrailerPanel.Size = New System.Drawing.Size(492, 48)
        Me.objWizard.TrailerPanel.TabIndex = 2
        Me.objWizard.WizardPages.AddRange(New Crownwood.DotNetMagic.Controls.WizardPage() {Me.pgeWelcome, Me.pgeMethod, Me.pgeModes, Me.pgeConstraints, Me.pgeImprovements, Me.pgeSolutions})
        '
        'pgeWelcome
        '
        Me.pgeWelcome.CaptionTitle = ""
        Me.pgeWelcome.Control = Me.szWelcome
        Me.pgeWelcome.FullPage = False
        Me.pgeWelcome.InactiveBackColor = System.Drawing.Color.Empty
        Me.pgeWelcome.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.pgeWelcome.InactiveTextColor = System.Drawing.Color.Empty
        Me.pgeWelcome.Location = New System.Drawing.Point(6, 6)
        Me.pgeWelcome.Name = "pgeWelcome"
        Me.pgeWelcome.SelectBackColor = System.Drawing.Color.Empty
        Me.pgeWelcome.SelectTextBackColor = System.Drawing.Color.Empty
        Me.pgeWelcome.SelectTextColor = System.Drawing.Color.Empty
        Me.pgeWelcome.Size = New System.Drawing.Size(489, 299)
        Me.pgeWelcome.SubTitle = resources.GetString("pgeWelcome.SubTitle")
        Me.pgeWelcome.TabIndex = 4
        Me.pgeWelcome.Title = "Low-Cost Improvement Analysis"
        Me.pgeWelcome.ToolTip = "Page"
        '
        'szWelcome
        '
        Me.szWelcome.Controls.Add(Me.Panel6)
        Me.szWelcome.Controls.Add(Me.Panel5)
        Me.szWelcome.Controls.Add(Me.Panel4)
        Me.szWelcome.GridDefinition = "44.106463878327:False:False;51.3307984790875:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "36.3825363825364:False:False;61.1226611226611:False:False;"
        Me.szWelcome.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.szWelcome.Location = New System.Drawing.Point(6, 6)
        Me.szWelcome.Name = "szWelcome"
        Me.szWelcome.Size = New System.Drawing.Size(481, 263)
        Me.szWelcome.TabIndex = 1
        Me.szWelcome.TabStop = False
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.PictureBox2)
        Me.Panel6.Location = New System.Drawing.Point(4, 124)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(175, 135)
        Me.Panel6.TabIndex = 2
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Image = My.Resources.Resources.Picture2
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(175, 135)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 0
        Me.PictureBox2.TabStop = False
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.PictureBox1)
        Me.Panel5.Location = New System.Drawing.Point(4, 4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(175, 116)
        Me.Panel5.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Image = My.Resources.Resources.FHA_Graphic
        Me.PictureBox1.InitialImage = Nothing
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(175, 116)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.txtWelcome)
        Me.Panel4.Location = New System.Drawing.Point(183, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(294, 255)
        Me.Panel4.TabIndex = 0
        '
        'txtWelcome
        '
        Me.txtWelcome.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtWelcome.Location = New System.Drawing.Point(0, 0)
        Me.txtWelcome.Multiline = True
        Me.txtWelcome.Name = "txtWelcome"
        Me.txtWelcome.ReadOnly = True
        Me.txtWelcome.Size = New System.Drawing.Size(294, 255)
        Me.txtWelcome.TabIndex = 0
        Me.txtWelcome.TabStop = False
        Me.txtWelcome.Text = resources.GetString("txtWelcome.Text")
        '
        'pgeMethod
        '
        Me.pgeMethod.CaptionTitle = "(Page Title)"
        Me.pgeMethod.Control = Me.szMethod
        Me.pgeMethod.FullPage = False
        Me.pgeMethod.InactiveBackColor = System.Drawing.Color.Empty
        Me.pgeMethod.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.pgeMethod.InactiveTextColor = System.Drawing.Color.Empty
        Me.pgeMethod.Location = New System.Drawing.Point(6, 6)
        Me.pgeMethod.Name = "pgeMethod"
        Me.pgeMethod.SelectBackColor = System.Drawing.Color.Empty
        Me.pgeMethod.Selected = False
        Me.pgeMethod.SelectTextBackColor = System.Drawing.Color.Empty
        Me.pgeMethod.SelectTextColor = System.Drawing.Color.Empty
        Me.pgeMethod.Size = New System.Drawing.Size(489, 300)
        Me.pgeMethod.SubTitle = "Select either the wizard method to navigate program or query the database directl" & _
            "y based on user defined criteria"
        Me.pgeMethod.TabIndex = 4
        Me.pgeMethod.Title = "Navigation Method"
        Me.pgeMethod.ToolTip = "Page"
        '
        'szMethod
        '
        Me.szMethod.Controls.Add(Me.pnlQuery)
        Me.szMethod.Controls.Add(Me.Panel7)
        Me.szMethod.GridDefinition = "41.4448669201521:False:False;53.9923954372624:False:False;" & Global.Microsoft.VisualBasic.ChrW(9) & "98.3367983367983:False:False;"
        Me.szMethod.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.szMethod.Location = New System.Drawing.Point(6, 6)
        Me.szMethod.Name = "szMethod"
        Me.szMethod.Size = New System.Drawing.Size(481, 263)
        Me.szMethod.TabIndex = 7
        Me.szMethod.TabStop = False
        '
        'pnlQuery
        '
        Me.pnlQuery.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlQuery.Controls.Add(Me.cboProjects)
        Me.pnlQuery.Controls.Add(Me.cboImprovements)
        Me.pnlQuery.Controls.Add(Me.cboConstraints)
        Me.pnlQuery.Controls.Add(Me.optProjects)
        Me.pnlQuery.Controls.Add(Me.optImprovements)
        Me.pnlQuery.Controls.Add(Me.optConstraints)
        Me.pnlQuery.Controls.Add(Me.Label11)
        Me.pnlQuery.Location = New System.Drawing.Point(4, 117)
        Me.pnlQuery.Name = "pnlQuery"
        Me.pnlQuery.Size = New System.Drawing.Size(473, 142)
        Me.pnlQuery.TabIndex = 5
        '
        'cboProjects
        '
        Me.cboProjects.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboProjects.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProjects.FormattingEnabled = True
        Me.cboProjects.Location = New System.Drawing.Point(127, 104)
        Me.cboProjects.Name = "cboProjects"
        Me.cboProjects.Size = New System.Drawing.Size(316, 21)
        Me.cboProjects.Sorted = True
        Me.cboProjects.TabIndex = 6
        '
        'cboImprovements
        '
        Me.cboImprovements.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboImprovements.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboImprovements.FormattingEnabled = True
        Me.cboImprovements.Location = New System.Drawing.Point(127, 69)
        Me.cboImprovements.Name = "cboImprovements"
        Me.cboImprovements.Size = New System.Drawing.Size(316, 21)
        Me.cboImprovements.Sorted = True
        Me.cboImprovements.TabIndex = 5
        '
        'cboConstraints
        '
        Me.cboConstraints.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cboConstraints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboConstraints.FormattingEnabled = True
        Me.cboConstraints.Location = New System.Drawing.Point(127, 32)
        Me.cboConstraints.Name = "cboConstraints"
        Me.cboConstraints.Size = New System.Drawing.Size(316, 21)
        Me.cboConstraints.Sorted = True
        Me.cboConstraints.TabIndex = 4
        '
        'optProjects
        '
        Me.optProjects.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.optProjects.AutoSize = True
        Me.optProjects.Location = New System.Drawing.Point(19, 104)
        Me.optProjects.Name = "optProjects"
        Me.optProjects.Size = New System.Drawing.Size(94, 17)
        Me.optProjects.TabIndex = 3
        Me.optProjects.TabStop = True
        Me.optProjects.Text = "Project Names"
        Me.optProjects.UseVisualStyleBackColor = True
        '
        'optImprovements
        '
        Me.optImprovements.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.optImprovements.AutoSize = True
        Me.optImprovements.Location = New System.Drawing.Point(19, 69)
        Me.optImprovements.Name = "optImprovements"
        Me.optImprovements.Size = New System.Drawing.Size(97, 17)
        Me.optImprovements.TabIndex = 2
        Me.optImprovements.TabStop = True
        Me.optImprovements.Text = "Improvements "
        Me.optImprovements.UseVisualStyleBackColor = True
        '
        'optConstraints
        '
        Me.optConstraints.AutoSize = True
        Me.optConstraints.Checked = True
        Me.optConstraints.Location = New System.Drawing.Point(19, 32)
        Me.optConstraints.Name = "optConstraints"
        Me.optConstraints.Size = New System.Drawing.Size(80, 17)
        Me.optConstraints.TabIndex = 1
        Me.optConstraints.TabStop = True
        Me.optConstraints.Text = "Constraints"
        Me.optConstraints.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(13, 10)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Query By:"
        '
        'Panel7
        '
        Me.Panel7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel7.Controls.Add(Me.optQuery)
        Me.Panel7.Controls.Add(Me.optWizard)
        Me.Panel7.Controls.Add(Me.Label10)
        Me.Panel7.Location = New System.Drawing.Point(4, 4)
        Me.Panel7.Name = "Panel7"
        Me.Panel7.Size = New System.Drawing.Size(473, 109)
        Me.Panel7.TabIndex = 4
        '
        'optQuery
        '
        Me.optQuery.AutoSize = True
        Me.optQuery.Location = New System.Drawing.Point(16, 68)
        Me.optQuery.Name = "optQuery"
        Me.optQuery.Size = New System.Drawing.Size(103, 17)
        Me.optQuery.TabIndex = 2
        Me.optQuery.Text = "Query database"
        Me.optQuery.UseVisualStyleBackColor = True
        '
        'optWizard
        '
        Me.optWizard.AutoSize = True
        Me.optWizard.Checked = True
        Me.optWizard.Location = New System.Drawing.Point(16, 36)
        Me.optWizard.Name = "optWizard"
        Me.optWizard.Size = New System.Drawing.Size(84, 17)
        Me.optWizard.TabIndex = 1
        Me.optWizard.TabStop = True
        Me.optWizard.Text = "Use Wizards"
        Me.optWizard.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(76, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Quey Method:"
        '
        'pgeModes
        '
        Me.pgeModes.CaptionTitle = "(Page Title)"
        Me.pgeModes.Control = Me.szModes
        Me.pgeModes.FullPage = False
        Me.pgeModes.InactiveBackColor = System.Drawing.Color.Empty
        Me.pgeModes.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.pgeModes.InactiveTextColor = System.Drawing.Color.Empty
        Me.pgeModes.Location = New System.Drawing.Point(6, 6)
        Me.pgeModes.Name = "pgeModes"
        Me.pgeModes.SelectBackColor = System.Drawing.Color.Empty
        Me.pgeModes.Selected = False
        Me.pgeModes.SelectTextBackColor = System.Drawing.Color.Empty
        Me.pgeModes.SelectTextColor = System.Drawing.Color.Empty
        Me.pgeModes.Size = New System.Drawing.Size(489, 301)
        Me.pgeModes.SubTitle = "Select the freight transportation mode of interest followed by subcategory"
        Me.pgeModes.TabIndex = 8
        Me.pgeModes.Title = "Mode Selection"
        Me.pgeModes.ToolTip = "Page"
        '
        'pgeConstraints
        '
        Me.pgeConstraints.CaptionTitle = "(Page Title)"
        Me.pgeConstraints.Control = Me.szConstraints
        Me.pgeConstraints.FullPage = False
        Me.pgeConstraints.InactiveBackColor = System.Drawing.Color.Empty
        Me.pgeConstraints.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.pgeConstraints.InactiveTextColor = System.Drawing.Color.Empty
        Me.pgeConstraints.Location = New System.Drawing.Point(6, 6)
        Me.pgeConstraints.Name = "pgeConstraints"
        Me.pgeConstraints.SelectBackColor = System.Drawing.Color.Empty
        Me.pgeConstraints.Selected = False
        Me.pgeConstraints.SelectTextBackColor = System.Drawing.Color.Empty
        Me.pgeConstraints.SelectTextColor = System.Drawing.Color.Empty
        Me.pgeConstraints.Size = New System.Drawing.Size(489, 301)
        Me.pgeConstraints.SubTitle = "Select location, type, and name of constraint"
        Me.pgeConstraints.TabIndex = 8
        Me.pgeConstraints.Title = "Constraint Evaluation"
        Me.pgeConstraints.ToolTip = "Page"
        '
        'pgeImprovements
        '
        Me.pgeImprovements.CaptionTitle = "(Page Title)"
        Me.pgeImprovements.Control = Me.szImprovements
        Me.pgeImprovements.FullPage = False
        Me.pgeImprovements.InactiveBackColor = System.Drawing.Color.Empty
        Me.pgeImprovements.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.pgeImprovements.InactiveTextColor = System.Drawing.Color.Empty
        Me.pgeImprovements.Location = New System.Drawing.Point(6, 6)
        Me.pgeImprovements.Name = "pgeImprovements"
        Me.pgeImprovements.SelectBackColor = System.Drawing.Color.Empty
        Me.pgeImprovements.Selected = False
        Me.pgeImprovements.SelectTextBackColor = System.Drawing.Color.Empty
        Me.pgeImprovements.SelectTextColor = System.Drawing.Color.Empty
        Me.pgeImprovements.Size = New System.Drawing.Size(489, 301)
        Me.pgeImprovements.SubTitle = "Select improvement actions"
        Me.pgeImprovements.TabIndex = 10
        Me.pgeImprovements.Title = "Improvements Selection"
        Me.pgeImprovements.ToolTip = "Page"
        '
        'pgeSolutions
        '
        Me.pgeSolutions.CaptionTitle = "(Page Title)"
        Me.pgeSolutions.Control = Me.szSolutions
        Me.pgeSolutions.FullPage = False
        Me.pgeSolutions.InactiveBackColor = System.Drawing.Color.Empty
        Me.pgeSolutions.InactiveTextBackColor = System.Drawing.Color.Empty
        Me.pgeSolutions.InactiveTextColor = System.Drawing.Color.Empty
        Me.pgeSolutions.Location = New System.Drawing.Point(6, 6)
        Me.pgeSolutions.Name = "pgeSolutions"
        Me.pgeSolutions.SelectBackColor = System.Drawing.Color.Empty
        Me.pgeSolutions.Selected = False
        Me.pgeSolutions.SelectTextBackColor = System.Drawing.Color.Empty
        Me.pgeSolutions.SelectTextColor = System.Drawing.Color.Empty
        Me.pgeSolutions.Size = New System.Drawing.Size(489, 301)
        Me.pgeSolutions.SubTitle = "The following are the examples of implemented projects that used the selected imp" & _
            "lementation"
        Me.pgeSolutions.TabIndex = 10
        Me.pgeSolutions.Title = "Sample Projects"
        Me.pgeSolutions.ToolTip = "Page"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 416)
        Me.Controls.Add(Me.objWizard)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Low Cost Solutions to Frieight Mobility Constraints"
        CType(Me.szModes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szModes.ResumeLayout(False)
        Me.pnlSubModes.ResumeLayout(False)
        Me.pnlSubModes.PerformLayout()
        Me.pnlModes.ResumeLayout(False)
        Me.pnlModes.PerformLayout()
        CType(Me.szConstraints, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szConstraints.ResumeLayout(False)
        Me.pnlConstraintName.ResumeLayout(False)
        Me.pnlConstraintName.PerformLayout()
        Me.pnlConstraintType.ResumeLayout(False)
        Me.pnlConstraintType.PerformLayout()
        Me.pnlConstraintLocation.ResumeLayout(False)
        Me.pnlConstraintLocation.PerformLayout()
        CType(Me.szSolutions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szSolutions.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.grdDetails, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.szImprovements, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szImprovements.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.pnlPublic.ResumeLayout(False)
        Me.pnlPublic.PerformLayout()
        CType(Me.szWelcome, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szWelcome.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel5.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        CType(Me.szMethod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.szMethod.ResumeLayout(False)
        Me.pnlQuery.ResumeLayout(False)
        Me.pnlQuery.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents szConstraints As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents pnlConstraintName As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents pnlConstraintType As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlConstraintLocation As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents szModes As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents pnlSubModes As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents pnlModes As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents szImprovements As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlPublic As System.Windows.Forms.Panel
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents szSolutions As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lvwModes As System.Windows.Forms.ListView
    Friend WithEvents lvwSubModes As System.Windows.Forms.ListView
    Friend WithEvents lvwConstraintLocations As System.Windows.Forms.ListView
    Friend WithEvents lvwConstraints As System.Windows.Forms.ListView
    Friend WithEvents lvwConstraintTypes As System.Windows.Forms.ListView
    Friend WithEvents lvwImprovementTypes As System.Windows.Forms.ListView
    Friend WithEvents lvwImprovements As System.Windows.Forms.ListView
    Friend WithEvents objWizard As Crownwood.DotNetMagic.Controls.WizardControl
    Friend WithEvents pgeWelcome As Crownwood.DotNetMagic.Controls.WizardPage
    Friend WithEvents szWelcome As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents Panel6 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents pgeMethod As Crownwood.DotNetMagic.Controls.WizardPage
    Friend WithEvents szMethod As C1.Win.C1Sizer.C1Sizer
    Friend WithEvents pnlQuery As System.Windows.Forms.Panel
    Friend WithEvents cboProjects As System.Windows.Forms.ComboBox
    Friend WithEvents cboImprovements As System.Windows.Forms.ComboBox
    Friend WithEvents cboConstraints As System.Windows.Forms.ComboBox
    Friend WithEvents optProjects As System.Windows.Forms.RadioButton
    Friend WithEvents optImprovements As System.Windows.Forms.RadioButton
    Friend WithEvents optConstraints As System.Windows.Forms.RadioButton
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Panel7 As System.Windows.Forms.Panel
    Friend WithEvents optQuery As System.Windows.Forms.RadioButton
    Friend WithEvents optWizard As System.Windows.Forms.RadioButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents pgeModes As Crownwood.DotNetMagic.Controls.WizardPage
    Friend WithEvents pgeConstraints As Crownwood.DotNetMagic.Controls.WizardPage
    Friend WithEvents pgeImprovements As Crownwood.DotNetMagic.Controls.WizardPage
    Friend WithEvents pgeSolutions As Crownwood.DotNetMagic.Controls.WizardPage
    Friend WithEvents txtWelcome As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents btnLink As System.Windows.Forms.Button
    Friend WithEvents lvwImplementedProjects As System.Windows.Forms.ListView
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents grdDetails As C1.Win.C1FlexGrid.C1FlexGrid

End Class
