Partial Class MDIParent1
    Inherits System.Windows.Forms.Form


    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIParent1))
        Me.StatusStrip = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel13 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel17 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel18 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel7 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel8 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel9 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel11 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel12 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel15 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel16 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel20 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel21 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel22 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel23 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripProgressBar1 = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripStatusLabel14 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1Ribbon1 = New C1.Win.C1Ribbon.C1Ribbon()
        Me.RibbonApplicationMenu1 = New C1.Win.C1Ribbon.RibbonApplicationMenu()
        Me.RibbonBottomToolBar1 = New C1.Win.C1Ribbon.RibbonBottomToolBar()
        Me.RibbonConfigToolBar1 = New C1.Win.C1Ribbon.RibbonConfigToolBar()
        Me.RibbonQat1 = New C1.Win.C1Ribbon.RibbonQat()
        Me.RibbonTab1 = New C1.Win.C1Ribbon.RibbonTab()
        Me.RibbonGroup1 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton1 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton2 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton67 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator4 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonMenu8 = New C1.Win.C1Ribbon.RibbonMenu()
        Me.RibbonButton63 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton64 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton65 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton66 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator6 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton8 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator15 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton90 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup2 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonCheckBox6 = New C1.Win.C1Ribbon.RibbonCheckBox()
        Me.RibbonGroup3 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton5 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonMenu1 = New C1.Win.C1Ribbon.RibbonMenu()
        Me.RibbonButton6 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton7 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator16 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton92 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton94 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator14 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton88 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton89 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup4 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton9 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonTab3 = New C1.Win.C1Ribbon.RibbonTab()
        Me.RibbonGroup7 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton16 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton17 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup11 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton4 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton3 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton53 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton21 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton24 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton19 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup12 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonMenu4 = New C1.Win.C1Ribbon.RibbonMenu()
        Me.RibbonButton28 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton29 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton30 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton31 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator1 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton32 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton33 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator2 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton34 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonMenu5 = New C1.Win.C1Ribbon.RibbonMenu()
        Me.RibbonButton35 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton36 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup13 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton20 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton97 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton23 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton98 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup14 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton25 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonMenu6 = New C1.Win.C1Ribbon.RibbonMenu()
        Me.RibbonButton26 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton27 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup23 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton93 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonTab4 = New C1.Win.C1Ribbon.RibbonTab()
        Me.RibbonGroup5 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton37 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton38 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton48 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator7 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton39 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton40 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup8 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton41 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton42 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup17 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton43 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton44 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator8 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton45 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup25 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton49 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonTab2 = New C1.Win.C1Ribbon.RibbonTab()
        Me.RibbonGroup6 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton10 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton11 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton12 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton52 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator17 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton95 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton22 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup10 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton13 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton14 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton15 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonTab5 = New C1.Win.C1Ribbon.RibbonTab()
        Me.RibbonGroup9 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton46 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator13 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonCheckBox9 = New C1.Win.C1Ribbon.RibbonCheckBox()
        Me.RibbonComboBox3 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonGroup24 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonComboBox1 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonButton81 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton82 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton83 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton84 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton85 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton86 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonComboBox2 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonButton50 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton51 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator5 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonCheckBox1 = New C1.Win.C1Ribbon.RibbonCheckBox()
        Me.RibbonCheckBox2 = New C1.Win.C1Ribbon.RibbonCheckBox()
        Me.RibbonCheckBox3 = New C1.Win.C1Ribbon.RibbonCheckBox()
        Me.RibbonGroup18 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonMenu10 = New C1.Win.C1Ribbon.RibbonMenu()
        Me.RibbonButton76 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton77 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton78 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton79 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton80 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonCheckBox4 = New C1.Win.C1Ribbon.RibbonCheckBox()
        Me.RibbonCheckBox5 = New C1.Win.C1Ribbon.RibbonCheckBox()
        Me.RibbonTab6 = New C1.Win.C1Ribbon.RibbonTab()
        Me.RibbonGroup15 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton55 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup19 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton57 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton56 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup20 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton59 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton58 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup21 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton60 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton54 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup16 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonButton61 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonGroup22 = New C1.Win.C1Ribbon.RibbonGroup()
        Me.RibbonMenu2 = New C1.Win.C1Ribbon.RibbonMenu()
        Me.RibbonButton73 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator11 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton74 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton75 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton91 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton96 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonMenu3 = New C1.Win.C1Ribbon.RibbonMenu()
        Me.RibbonButton62 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton68 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator9 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton69 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton70 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator10 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton71 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton72 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator12 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton18 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton47 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonTopToolBar1 = New C1.Win.C1Ribbon.RibbonTopToolBar()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Ribbon1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'StatusStrip
        '
        Me.StatusStrip.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel13, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.ToolStripStatusLabel17, Me.ToolStripStatusLabel18, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel7, Me.ToolStripStatusLabel8, Me.ToolStripStatusLabel9, Me.ToolStripStatusLabel10, Me.ToolStripStatusLabel11, Me.ToolStripStatusLabel12, Me.ToolStripStatusLabel15, Me.ToolStripStatusLabel16, Me.ToolStripStatusLabel20, Me.ToolStripStatusLabel21, Me.ToolStripStatusLabel22, Me.ToolStripStatusLabel23, Me.ToolStripProgressBar1, Me.ToolStripStatusLabel14})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 541)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(1001, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel13
        '
        Me.ToolStripStatusLabel13.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.ToolStripStatusLabel13.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.ToolStripStatusLabel13.ForeColor = System.Drawing.Color.Red
        Me.ToolStripStatusLabel13.Name = "ToolStripStatusLabel13"
        Me.ToolStripStatusLabel13.Size = New System.Drawing.Size(23, 17)
        Me.ToolStripStatusLabel13.Text = "(C)"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel1.ForeColor = System.Drawing.Color.Red
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(168, 17)
        Me.ToolStripStatusLabel1.Text = "QUAVANOR Office Automation"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel4.Text = "-"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(37, 17)
        Me.ToolStripStatusLabel2.Text = "USER:"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(47, 17)
        Me.ToolStripStatusLabel3.Text = "********"
        '
        'ToolStripStatusLabel17
        '
        Me.ToolStripStatusLabel17.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel17.Name = "ToolStripStatusLabel17"
        Me.ToolStripStatusLabel17.Size = New System.Drawing.Size(113, 17)
        Me.ToolStripStatusLabel17.Text = "(Single user version)"
        '
        'ToolStripStatusLabel18
        '
        Me.ToolStripStatusLabel18.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel18.Name = "ToolStripStatusLabel18"
        Me.ToolStripStatusLabel18.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripStatusLabel18.Text = "**"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(32, 17)
        Me.ToolStripStatusLabel5.Text = "Rev.:"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripStatusLabel6.Text = "**"
        '
        'ToolStripStatusLabel7
        '
        Me.ToolStripStatusLabel7.Name = "ToolStripStatusLabel7"
        Me.ToolStripStatusLabel7.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel7.Text = "/"
        '
        'ToolStripStatusLabel8
        '
        Me.ToolStripStatusLabel8.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel8.Name = "ToolStripStatusLabel8"
        Me.ToolStripStatusLabel8.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripStatusLabel8.Text = "**"
        '
        'ToolStripStatusLabel9
        '
        Me.ToolStripStatusLabel9.Name = "ToolStripStatusLabel9"
        Me.ToolStripStatusLabel9.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel9.Text = "/"
        '
        'ToolStripStatusLabel10
        '
        Me.ToolStripStatusLabel10.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10"
        Me.ToolStripStatusLabel10.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripStatusLabel10.Text = "**"
        '
        'ToolStripStatusLabel11
        '
        Me.ToolStripStatusLabel11.Name = "ToolStripStatusLabel11"
        Me.ToolStripStatusLabel11.Size = New System.Drawing.Size(12, 17)
        Me.ToolStripStatusLabel11.Text = "/"
        '
        'ToolStripStatusLabel12
        '
        Me.ToolStripStatusLabel12.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel12.Name = "ToolStripStatusLabel12"
        Me.ToolStripStatusLabel12.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripStatusLabel12.Text = "**"
        '
        'ToolStripStatusLabel15
        '
        Me.ToolStripStatusLabel15.Name = "ToolStripStatusLabel15"
        Me.ToolStripStatusLabel15.Size = New System.Drawing.Size(62, 17)
        Me.ToolStripStatusLabel15.Text = "Language:"
        '
        'ToolStripStatusLabel16
        '
        Me.ToolStripStatusLabel16.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel16.Name = "ToolStripStatusLabel16"
        Me.ToolStripStatusLabel16.Size = New System.Drawing.Size(47, 17)
        Me.ToolStripStatusLabel16.Text = "********"
        '
        'ToolStripStatusLabel20
        '
        Me.ToolStripStatusLabel20.Name = "ToolStripStatusLabel20"
        Me.ToolStripStatusLabel20.Size = New System.Drawing.Size(63, 17)
        Me.ToolStripStatusLabel20.Text = "Cable row:"
        '
        'ToolStripStatusLabel21
        '
        Me.ToolStripStatusLabel21.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel21.Name = "ToolStripStatusLabel21"
        Me.ToolStripStatusLabel21.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripStatusLabel21.Text = "**"
        '
        'ToolStripStatusLabel22
        '
        Me.ToolStripStatusLabel22.Name = "ToolStripStatusLabel22"
        Me.ToolStripStatusLabel22.Size = New System.Drawing.Size(26, 17)
        Me.ToolStripStatusLabel22.Text = "col:"
        '
        'ToolStripStatusLabel23
        '
        Me.ToolStripStatusLabel23.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel23.Name = "ToolStripStatusLabel23"
        Me.ToolStripStatusLabel23.Size = New System.Drawing.Size(17, 17)
        Me.ToolStripStatusLabel23.Text = "**"
        '
        'ToolStripProgressBar1
        '
        Me.ToolStripProgressBar1.Name = "ToolStripProgressBar1"
        Me.ToolStripProgressBar1.Size = New System.Drawing.Size(100, 16)
        Me.ToolStripProgressBar1.Step = 1
        '
        'ToolStripStatusLabel14
        '
        Me.ToolStripStatusLabel14.Font = New System.Drawing.Font("Segoe UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripStatusLabel14.ForeColor = System.Drawing.Color.Blue
        Me.ToolStripStatusLabel14.Name = "ToolStripStatusLabel14"
        Me.ToolStripStatusLabel14.Size = New System.Drawing.Size(58, 17)
        Me.ToolStripStatusLabel14.Text = "info label"
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(715, 447)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 0, 30, 50)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(260, 43)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(433, 498)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(499, 20)
        Me.Label1.TabIndex = 11
        Me.Label1.Text = "www.cableoffice.example - Single user version"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'C1Ribbon1
        '
        Me.C1Ribbon1.ApplicationMenuHolder = Me.RibbonApplicationMenu1
        Me.C1Ribbon1.AutoSizeElement = C1.Framework.AutoSizeElement.Width
        Me.C1Ribbon1.BottomToolBarHolder = Me.RibbonBottomToolBar1
        Me.C1Ribbon1.ConfigToolBarHolder = Me.RibbonConfigToolBar1
        Me.C1Ribbon1.Location = New System.Drawing.Point(0, 0)
        Me.C1Ribbon1.Name = "C1Ribbon1"
        Me.C1Ribbon1.QatHolder = Me.RibbonQat1
        Me.C1Ribbon1.Size = New System.Drawing.Size(1001, 131)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab1)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab3)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab4)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab2)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab5)
        Me.C1Ribbon1.Tabs.Add(Me.RibbonTab6)
        Me.C1Ribbon1.TopToolBarHolder = Me.RibbonTopToolBar1
        Me.C1Ribbon1.VisualStyle = C1.Win.C1Ribbon.VisualStyle.Office2010Blue
        '
        'RibbonApplicationMenu1
        '
        Me.RibbonApplicationMenu1.Name = "RibbonApplicationMenu1"
        Me.RibbonApplicationMenu1.Visible = False
        '
        'RibbonBottomToolBar1
        '
        Me.RibbonBottomToolBar1.Name = "RibbonBottomToolBar1"
        '
        'RibbonConfigToolBar1
        '
        Me.RibbonConfigToolBar1.Name = "RibbonConfigToolBar1"
        Me.RibbonConfigToolBar1.Visible = False
        '
        'RibbonQat1
        '
        Me.RibbonQat1.Name = "RibbonQat1"
        Me.RibbonQat1.Visible = False
        '
        'RibbonTab1
        '
        Me.RibbonTab1.Groups.Add(Me.RibbonGroup1)
        Me.RibbonTab1.Groups.Add(Me.RibbonGroup2)
        Me.RibbonTab1.Groups.Add(Me.RibbonGroup3)
        Me.RibbonTab1.Groups.Add(Me.RibbonGroup4)
        Me.RibbonTab1.Name = "RibbonTab1"
        Me.RibbonTab1.Text = "File"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.Items.Add(Me.RibbonButton1)
        Me.RibbonGroup1.Items.Add(Me.RibbonButton2)
        Me.RibbonGroup1.Items.Add(Me.RibbonButton67)
        Me.RibbonGroup1.Items.Add(Me.RibbonSeparator4)
        Me.RibbonGroup1.Items.Add(Me.RibbonMenu8)
        Me.RibbonGroup1.Items.Add(Me.RibbonSeparator6)
        Me.RibbonGroup1.Items.Add(Me.RibbonButton8)
        Me.RibbonGroup1.Items.Add(Me.RibbonSeparator15)
        Me.RibbonGroup1.Items.Add(Me.RibbonButton90)
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.Text = "Project"
        '
        'RibbonButton1
        '
        Me.RibbonButton1.LargeImage = CType(resources.GetObject("RibbonButton1.LargeImage"), System.Drawing.Image)
        Me.RibbonButton1.Name = "RibbonButton1"
        Me.RibbonButton1.Text = "New"
        '
        'RibbonButton2
        '
        Me.RibbonButton2.LargeImage = CType(resources.GetObject("RibbonButton2.LargeImage"), System.Drawing.Image)
        Me.RibbonButton2.Name = "RibbonButton2"
        Me.RibbonButton2.Text = "Open"
        '
        'RibbonButton67
        '
        Me.RibbonButton67.LargeImage = CType(resources.GetObject("RibbonButton67.LargeImage"), System.Drawing.Image)
        Me.RibbonButton67.Name = "RibbonButton67"
        Me.RibbonButton67.Text = "Close"
        '
        'RibbonSeparator4
        '
        Me.RibbonSeparator4.Name = "RibbonSeparator4"
        '
        'RibbonMenu8
        '
        Me.RibbonMenu8.Items.Add(Me.RibbonButton63)
        Me.RibbonMenu8.Items.Add(Me.RibbonButton64)
        Me.RibbonMenu8.Items.Add(Me.RibbonButton65)
        Me.RibbonMenu8.Items.Add(Me.RibbonButton66)
        Me.RibbonMenu8.LargeImage = CType(resources.GetObject("RibbonMenu8.LargeImage"), System.Drawing.Image)
        Me.RibbonMenu8.Name = "RibbonMenu8"
        Me.RibbonMenu8.SmallImage = CType(resources.GetObject("RibbonMenu8.SmallImage"), System.Drawing.Image)
        Me.RibbonMenu8.Text = "Recent project"
        '
        'RibbonButton63
        '
        Me.RibbonButton63.Name = "RibbonButton63"
        Me.RibbonButton63.Text = "Recent1"
        '
        'RibbonButton64
        '
        Me.RibbonButton64.Name = "RibbonButton64"
        Me.RibbonButton64.Text = "Recent2"
        '
        'RibbonButton65
        '
        Me.RibbonButton65.Name = "RibbonButton65"
        Me.RibbonButton65.Text = "Recent3"
        '
        'RibbonButton66
        '
        Me.RibbonButton66.Name = "RibbonButton66"
        Me.RibbonButton66.Text = "Recent4"
        '
        'RibbonSeparator6
        '
        Me.RibbonSeparator6.Name = "RibbonSeparator6"
        '
        'RibbonButton8
        '
        Me.RibbonButton8.LargeImage = CType(resources.GetObject("RibbonButton8.LargeImage"), System.Drawing.Image)
        Me.RibbonButton8.Name = "RibbonButton8"
        Me.RibbonButton8.Text = "Last editing project"
        '
        'RibbonSeparator15
        '
        Me.RibbonSeparator15.Name = "RibbonSeparator15"
        '
        'RibbonButton90
        '
        Me.RibbonButton90.LargeImage = CType(resources.GetObject("RibbonButton90.LargeImage"), System.Drawing.Image)
        Me.RibbonButton90.Name = "RibbonButton90"
        Me.RibbonButton90.Text = "Info"
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.Items.Add(Me.RibbonCheckBox6)
        Me.RibbonGroup2.Name = "RibbonGroup2"
        Me.RibbonGroup2.Text = "Network Version"
        '
        'RibbonCheckBox6
        '
        Me.RibbonCheckBox6.Name = "RibbonCheckBox6"
        Me.RibbonCheckBox6.SmallImage = CType(resources.GetObject("RibbonCheckBox6.SmallImage"), System.Drawing.Image)
        Me.RibbonCheckBox6.Text = "Enables Network ver."
        '
        'RibbonGroup3
        '
        Me.RibbonGroup3.Items.Add(Me.RibbonButton5)
        Me.RibbonGroup3.Items.Add(Me.RibbonMenu1)
        Me.RibbonGroup3.Items.Add(Me.RibbonSeparator14)
        Me.RibbonGroup3.Items.Add(Me.RibbonButton88)
        Me.RibbonGroup3.Items.Add(Me.RibbonButton89)
        Me.RibbonGroup3.Name = "RibbonGroup3"
        Me.RibbonGroup3.Text = "Tools"
        '
        'RibbonButton5
        '
        Me.RibbonButton5.LargeImage = CType(resources.GetObject("RibbonButton5.LargeImage"), System.Drawing.Image)
        Me.RibbonButton5.Name = "RibbonButton5"
        Me.RibbonButton5.Text = "Compact database"
        '
        'RibbonMenu1
        '
        Me.RibbonMenu1.Items.Add(Me.RibbonButton6)
        Me.RibbonMenu1.Items.Add(Me.RibbonButton7)
        Me.RibbonMenu1.Items.Add(Me.RibbonSeparator16)
        Me.RibbonMenu1.Items.Add(Me.RibbonButton92)
        Me.RibbonMenu1.Items.Add(Me.RibbonButton94)
        Me.RibbonMenu1.LargeImage = CType(resources.GetObject("RibbonMenu1.LargeImage"), System.Drawing.Image)
        Me.RibbonMenu1.Name = "RibbonMenu1"
        Me.RibbonMenu1.Text = "Import"
        '
        'RibbonButton6
        '
        Me.RibbonButton6.Name = "RibbonButton6"
        Me.RibbonButton6.Text = "Pelrerio 9"
        '
        'RibbonButton7
        '
        Me.RibbonButton7.Name = "RibbonButton7"
        Me.RibbonButton7.Text = "Eplan"
        '
        'RibbonSeparator16
        '
        Me.RibbonSeparator16.Name = "RibbonSeparator16"
        '
        'RibbonButton92
        '
        Me.RibbonButton92.Name = "RibbonButton92"
        Me.RibbonButton92.Text = "3D data CSV"
        '
        'RibbonButton94
        '
        Me.RibbonButton94.Name = "RibbonButton94"
        Me.RibbonButton94.Text = "3D data TXT"
        '
        'RibbonSeparator14
        '
        Me.RibbonSeparator14.Name = "RibbonSeparator14"
        '
        'RibbonButton88
        '
        Me.RibbonButton88.LargeImage = CType(resources.GetObject("RibbonButton88.LargeImage"), System.Drawing.Image)
        Me.RibbonButton88.Name = "RibbonButton88"
        Me.RibbonButton88.Text = "Join project"
        '
        'RibbonButton89
        '
        Me.RibbonButton89.LargeImage = CType(resources.GetObject("RibbonButton89.LargeImage"), System.Drawing.Image)
        Me.RibbonButton89.Name = "RibbonButton89"
        Me.RibbonButton89.Text = "Split project"
        '
        'RibbonGroup4
        '
        Me.RibbonGroup4.Items.Add(Me.RibbonButton9)
        Me.RibbonGroup4.Name = "RibbonGroup4"
        Me.RibbonGroup4.Text = "Exit"
        '
        'RibbonButton9
        '
        Me.RibbonButton9.LargeImage = CType(resources.GetObject("RibbonButton9.LargeImage"), System.Drawing.Image)
        Me.RibbonButton9.Name = "RibbonButton9"
        '
        'RibbonTab3
        '
        Me.RibbonTab3.Groups.Add(Me.RibbonGroup7)
        Me.RibbonTab3.Groups.Add(Me.RibbonGroup11)
        Me.RibbonTab3.Groups.Add(Me.RibbonGroup12)
        Me.RibbonTab3.Groups.Add(Me.RibbonGroup13)
        Me.RibbonTab3.Groups.Add(Me.RibbonGroup14)
        Me.RibbonTab3.Groups.Add(Me.RibbonGroup23)
        Me.RibbonTab3.Name = "RibbonTab3"
        Me.RibbonTab3.Text = "Project Management"
        '
        'RibbonGroup7
        '
        Me.RibbonGroup7.Items.Add(Me.RibbonButton16)
        Me.RibbonGroup7.Items.Add(Me.RibbonButton17)
        Me.RibbonGroup7.Name = "RibbonGroup7"
        Me.RibbonGroup7.Text = "Info"
        '
        'RibbonButton16
        '
        Me.RibbonButton16.LargeImage = CType(resources.GetObject("RibbonButton16.LargeImage"), System.Drawing.Image)
        Me.RibbonButton16.Name = "RibbonButton16"
        Me.RibbonButton16.Text = "Project information"
        '
        'RibbonButton17
        '
        Me.RibbonButton17.LargeImage = CType(resources.GetObject("RibbonButton17.LargeImage"), System.Drawing.Image)
        Me.RibbonButton17.Name = "RibbonButton17"
        Me.RibbonButton17.Text = "Network REF. Board"
        '
        'RibbonGroup11
        '
        Me.RibbonGroup11.Items.Add(Me.RibbonButton4)
        Me.RibbonGroup11.Items.Add(Me.RibbonButton3)
        Me.RibbonGroup11.Items.Add(Me.RibbonButton53)
        Me.RibbonGroup11.Items.Add(Me.RibbonButton21)
        Me.RibbonGroup11.Items.Add(Me.RibbonButton24)
        Me.RibbonGroup11.Items.Add(Me.RibbonButton19)
        Me.RibbonGroup11.Name = "RibbonGroup11"
        Me.RibbonGroup11.Text = "Project"
        '
        'RibbonButton4
        '
        Me.RibbonButton4.LargeImage = CType(resources.GetObject("RibbonButton4.LargeImage"), System.Drawing.Image)
        Me.RibbonButton4.Name = "RibbonButton4"
        Me.RibbonButton4.Text = "Cabletray"
        '
        'RibbonButton3
        '
        Me.RibbonButton3.LargeImage = CType(resources.GetObject("RibbonButton3.LargeImage"), System.Drawing.Image)
        Me.RibbonButton3.Name = "RibbonButton3"
        Me.RibbonButton3.Text = "Cable"
        '
        'RibbonButton53
        '
        Me.RibbonButton53.LargeImage = CType(resources.GetObject("RibbonButton53.LargeImage"), System.Drawing.Image)
        Me.RibbonButton53.Name = "RibbonButton53"
        Me.RibbonButton53.Text = "Filling"
        '
        'RibbonButton21
        '
        Me.RibbonButton21.LargeImage = CType(resources.GetObject("RibbonButton21.LargeImage"), System.Drawing.Image)
        Me.RibbonButton21.Name = "RibbonButton21"
        Me.RibbonButton21.Text = "Reel"
        '
        'RibbonButton24
        '
        Me.RibbonButton24.LargeImage = CType(resources.GetObject("RibbonButton24.LargeImage"), System.Drawing.Image)
        Me.RibbonButton24.Name = "RibbonButton24"
        Me.RibbonButton24.Text = "Reel Management"
        '
        'RibbonButton19
        '
        Me.RibbonButton19.LargeImage = CType(resources.GetObject("RibbonButton19.LargeImage"), System.Drawing.Image)
        Me.RibbonButton19.Name = "RibbonButton19"
        Me.RibbonButton19.Text = "Fly View"
        '
        'RibbonGroup12
        '
        Me.RibbonGroup12.Items.Add(Me.RibbonMenu4)
        Me.RibbonGroup12.Items.Add(Me.RibbonMenu5)
        Me.RibbonGroup12.Name = "RibbonGroup12"
        Me.RibbonGroup12.Text = "Revision"
        '
        'RibbonMenu4
        '
        Me.RibbonMenu4.Items.Add(Me.RibbonButton28)
        Me.RibbonMenu4.Items.Add(Me.RibbonButton29)
        Me.RibbonMenu4.Items.Add(Me.RibbonButton30)
        Me.RibbonMenu4.Items.Add(Me.RibbonButton31)
        Me.RibbonMenu4.Items.Add(Me.RibbonSeparator1)
        Me.RibbonMenu4.Items.Add(Me.RibbonButton32)
        Me.RibbonMenu4.Items.Add(Me.RibbonButton33)
        Me.RibbonMenu4.Items.Add(Me.RibbonSeparator2)
        Me.RibbonMenu4.Items.Add(Me.RibbonButton34)
        Me.RibbonMenu4.LargeImage = CType(resources.GetObject("RibbonMenu4.LargeImage"), System.Drawing.Image)
        Me.RibbonMenu4.Name = "RibbonMenu4"
        Me.RibbonMenu4.Text = "Revision"
        '
        'RibbonButton28
        '
        Me.RibbonButton28.Name = "RibbonButton28"
        Me.RibbonButton28.Text = "Table of cable"
        '
        'RibbonButton29
        '
        Me.RibbonButton29.Name = "RibbonButton29"
        Me.RibbonButton29.Text = "Interconnection list"
        '
        'RibbonButton30
        '
        Me.RibbonButton30.Name = "RibbonButton30"
        Me.RibbonButton30.Text = "CableTray filling list"
        '
        'RibbonButton31
        '
        Me.RibbonButton31.Name = "RibbonButton31"
        Me.RibbonButton31.Text = "Conduit filling list"
        '
        'RibbonSeparator1
        '
        Me.RibbonSeparator1.Name = "RibbonSeparator1"
        '
        'RibbonButton32
        '
        Me.RibbonButton32.Name = "RibbonButton32"
        Me.RibbonButton32.Text = "Cable installation"
        '
        'RibbonButton33
        '
        Me.RibbonButton33.Name = "RibbonButton33"
        Me.RibbonButton33.Text = "Reel Management"
        '
        'RibbonSeparator2
        '
        Me.RibbonSeparator2.Name = "RibbonSeparator2"
        '
        'RibbonButton34
        '
        Me.RibbonButton34.Name = "RibbonButton34"
        Me.RibbonButton34.Text = "Reference drawings"
        '
        'RibbonMenu5
        '
        Me.RibbonMenu5.Items.Add(Me.RibbonButton35)
        Me.RibbonMenu5.Items.Add(Me.RibbonButton36)
        Me.RibbonMenu5.LargeImage = CType(resources.GetObject("RibbonMenu5.LargeImage"), System.Drawing.Image)
        Me.RibbonMenu5.Name = "RibbonMenu5"
        Me.RibbonMenu5.Text = "Chapter"
        '
        'RibbonButton35
        '
        Me.RibbonButton35.Name = "RibbonButton35"
        Me.RibbonButton35.Text = "Table of cable"
        '
        'RibbonButton36
        '
        Me.RibbonButton36.Name = "RibbonButton36"
        Me.RibbonButton36.Text = "Interconnection list"
        '
        'RibbonGroup13
        '
        Me.RibbonGroup13.Items.Add(Me.RibbonButton20)
        Me.RibbonGroup13.Items.Add(Me.RibbonButton97)
        Me.RibbonGroup13.Items.Add(Me.RibbonButton23)
        Me.RibbonGroup13.Items.Add(Me.RibbonButton98)
        Me.RibbonGroup13.Name = "RibbonGroup13"
        Me.RibbonGroup13.Text = "Work Progress"
        '
        'RibbonButton20
        '
        Me.RibbonButton20.LargeImage = CType(resources.GetObject("RibbonButton20.LargeImage"), System.Drawing.Image)
        Me.RibbonButton20.Name = "RibbonButton20"
        Me.RibbonButton20.Text = "WP Cables"
        '
        'RibbonButton97
        '
        Me.RibbonButton97.LargeImage = CType(resources.GetObject("RibbonButton97.LargeImage"), System.Drawing.Image)
        Me.RibbonButton97.Name = "RibbonButton97"
        Me.RibbonButton97.Text = "WP Cabletray"
        '
        'RibbonButton23
        '
        Me.RibbonButton23.LargeImage = CType(resources.GetObject("RibbonButton23.LargeImage"), System.Drawing.Image)
        Me.RibbonButton23.Name = "RibbonButton23"
        Me.RibbonButton23.Text = "Bill of Material"
        '
        'RibbonButton98
        '
        Me.RibbonButton98.LargeImage = CType(resources.GetObject("RibbonButton98.LargeImage"), System.Drawing.Image)
        Me.RibbonButton98.Name = "RibbonButton98"
        Me.RibbonButton98.Text = "Plant Unit"
        '
        'RibbonGroup14
        '
        Me.RibbonGroup14.Items.Add(Me.RibbonButton25)
        Me.RibbonGroup14.Items.Add(Me.RibbonMenu6)
        Me.RibbonGroup14.Name = "RibbonGroup14"
        Me.RibbonGroup14.Text = "CAD Routing"
        '
        'RibbonButton25
        '
        Me.RibbonButton25.LargeImage = CType(resources.GetObject("RibbonButton25.LargeImage"), System.Drawing.Image)
        Me.RibbonButton25.Name = "RibbonButton25"
        Me.RibbonButton25.Text = "Import from CAD"
        '
        'RibbonMenu6
        '
        Me.RibbonMenu6.Items.Add(Me.RibbonButton26)
        Me.RibbonMenu6.Items.Add(Me.RibbonButton27)
        Me.RibbonMenu6.LargeImage = CType(resources.GetObject("RibbonMenu6.LargeImage"), System.Drawing.Image)
        Me.RibbonMenu6.Name = "RibbonMenu6"
        Me.RibbonMenu6.Text = "Export to CAD"
        '
        'RibbonButton26
        '
        Me.RibbonButton26.Name = "RibbonButton26"
        Me.RibbonButton26.Text = "Ref. ""Board"""
        '
        'RibbonButton27
        '
        Me.RibbonButton27.Name = "RibbonButton27"
        Me.RibbonButton27.Text = "Ref. ""Board && Terminal"""
        '
        'RibbonGroup23
        '
        Me.RibbonGroup23.Items.Add(Me.RibbonButton93)
        Me.RibbonGroup23.Name = "RibbonGroup23"
        Me.RibbonGroup23.Text = "Working"
        '
        'RibbonButton93
        '
        Me.RibbonButton93.LargeImage = CType(resources.GetObject("RibbonButton93.LargeImage"), System.Drawing.Image)
        Me.RibbonButton93.Name = "RibbonButton93"
        Me.RibbonButton93.Text = "Switching work area"
        '
        'RibbonTab4
        '
        Me.RibbonTab4.Groups.Add(Me.RibbonGroup5)
        Me.RibbonTab4.Groups.Add(Me.RibbonGroup8)
        Me.RibbonTab4.Groups.Add(Me.RibbonGroup17)
        Me.RibbonTab4.Groups.Add(Me.RibbonGroup25)
        Me.RibbonTab4.Name = "RibbonTab4"
        Me.RibbonTab4.Text = "Project && Summary Prints"
        '
        'RibbonGroup5
        '
        Me.RibbonGroup5.Items.Add(Me.RibbonButton37)
        Me.RibbonGroup5.Items.Add(Me.RibbonButton38)
        Me.RibbonGroup5.Items.Add(Me.RibbonButton48)
        Me.RibbonGroup5.Items.Add(Me.RibbonSeparator7)
        Me.RibbonGroup5.Items.Add(Me.RibbonButton39)
        Me.RibbonGroup5.Items.Add(Me.RibbonButton40)
        Me.RibbonGroup5.Name = "RibbonGroup5"
        Me.RibbonGroup5.Text = "Project Prints"
        '
        'RibbonButton37
        '
        Me.RibbonButton37.LargeImage = CType(resources.GetObject("RibbonButton37.LargeImage"), System.Drawing.Image)
        Me.RibbonButton37.Name = "RibbonButton37"
        Me.RibbonButton37.Text = "Table of cable"
        '
        'RibbonButton38
        '
        Me.RibbonButton38.LargeImage = CType(resources.GetObject("RibbonButton38.LargeImage"), System.Drawing.Image)
        Me.RibbonButton38.Name = "RibbonButton38"
        Me.RibbonButton38.Text = "Interconnection List"
        '
        'RibbonButton48
        '
        Me.RibbonButton48.LargeImage = CType(resources.GetObject("RibbonButton48.LargeImage"), System.Drawing.Image)
        Me.RibbonButton48.Name = "RibbonButton48"
        Me.RibbonButton48.Text = "Cable && Interconnection List"
        '
        'RibbonSeparator7
        '
        Me.RibbonSeparator7.Name = "RibbonSeparator7"
        '
        'RibbonButton39
        '
        Me.RibbonButton39.LargeImage = CType(resources.GetObject("RibbonButton39.LargeImage"), System.Drawing.Image)
        Me.RibbonButton39.Name = "RibbonButton39"
        Me.RibbonButton39.Text = "Cable tray filling list"
        '
        'RibbonButton40
        '
        Me.RibbonButton40.LargeImage = CType(resources.GetObject("RibbonButton40.LargeImage"), System.Drawing.Image)
        Me.RibbonButton40.Name = "RibbonButton40"
        Me.RibbonButton40.Text = "Conduit filling list"
        '
        'RibbonGroup8
        '
        Me.RibbonGroup8.Items.Add(Me.RibbonButton41)
        Me.RibbonGroup8.Items.Add(Me.RibbonButton42)
        Me.RibbonGroup8.Name = "RibbonGroup8"
        Me.RibbonGroup8.Text = "Management Prints"
        '
        'RibbonButton41
        '
        Me.RibbonButton41.LargeImage = CType(resources.GetObject("RibbonButton41.LargeImage"), System.Drawing.Image)
        Me.RibbonButton41.Name = "RibbonButton41"
        Me.RibbonButton41.Text = "Table of reel"
        '
        'RibbonButton42
        '
        Me.RibbonButton42.LargeImage = CType(resources.GetObject("RibbonButton42.LargeImage"), System.Drawing.Image)
        Me.RibbonButton42.Name = "RibbonButton42"
        Me.RibbonButton42.Text = "Cable installation"
        '
        'RibbonGroup17
        '
        Me.RibbonGroup17.Items.Add(Me.RibbonButton43)
        Me.RibbonGroup17.Items.Add(Me.RibbonButton44)
        Me.RibbonGroup17.Items.Add(Me.RibbonSeparator8)
        Me.RibbonGroup17.Items.Add(Me.RibbonButton45)
        Me.RibbonGroup17.Name = "RibbonGroup17"
        Me.RibbonGroup17.Text = "Summary Document"
        '
        'RibbonButton43
        '
        Me.RibbonButton43.LargeImage = CType(resources.GetObject("RibbonButton43.LargeImage"), System.Drawing.Image)
        Me.RibbonButton43.Name = "RibbonButton43"
        Me.RibbonButton43.Text = "Sum. list of cable qt. order by 'CODE'"
        '
        'RibbonButton44
        '
        Me.RibbonButton44.LargeImage = CType(resources.GetObject("RibbonButton44.LargeImage"), System.Drawing.Image)
        Me.RibbonButton44.Name = "RibbonButton44"
        Me.RibbonButton44.Text = "Sum. list of cabletray qt. order by 'CODE'"
        '
        'RibbonSeparator8
        '
        Me.RibbonSeparator8.Name = "RibbonSeparator8"
        '
        'RibbonButton45
        '
        Me.RibbonButton45.LargeImage = CType(resources.GetObject("RibbonButton45.LargeImage"), System.Drawing.Image)
        Me.RibbonButton45.Name = "RibbonButton45"
        Me.RibbonButton45.SmallImage = CType(resources.GetObject("RibbonButton45.SmallImage"), System.Drawing.Image)
        Me.RibbonButton45.Text = "CSV Report Qt. interconnection"
        '
        'RibbonGroup25
        '
        Me.RibbonGroup25.Items.Add(Me.RibbonButton49)
        Me.RibbonGroup25.Name = "RibbonGroup25"
        Me.RibbonGroup25.Text = "XML Document"
        '
        'RibbonButton49
        '
        Me.RibbonButton49.LargeImage = CType(resources.GetObject("RibbonButton49.LargeImage"), System.Drawing.Image)
        Me.RibbonButton49.Name = "RibbonButton49"
        Me.RibbonButton49.SmallImage = CType(resources.GetObject("RibbonButton49.SmallImage"), System.Drawing.Image)
        Me.RibbonButton49.Text = "XML Project"
        '
        'RibbonTab2
        '
        Me.RibbonTab2.Groups.Add(Me.RibbonGroup6)
        Me.RibbonTab2.Groups.Add(Me.RibbonGroup10)
        Me.RibbonTab2.Name = "RibbonTab2"
        Me.RibbonTab2.Text = "System Database"
        '
        'RibbonGroup6
        '
        Me.RibbonGroup6.Items.Add(Me.RibbonButton10)
        Me.RibbonGroup6.Items.Add(Me.RibbonButton11)
        Me.RibbonGroup6.Items.Add(Me.RibbonButton12)
        Me.RibbonGroup6.Items.Add(Me.RibbonButton52)
        Me.RibbonGroup6.Items.Add(Me.RibbonSeparator17)
        Me.RibbonGroup6.Items.Add(Me.RibbonButton95)
        Me.RibbonGroup6.Items.Add(Me.RibbonButton22)
        Me.RibbonGroup6.Name = "RibbonGroup6"
        Me.RibbonGroup6.Text = "Project db System"
        '
        'RibbonButton10
        '
        Me.RibbonButton10.LargeImage = CType(resources.GetObject("RibbonButton10.LargeImage"), System.Drawing.Image)
        Me.RibbonButton10.Name = "RibbonButton10"
        Me.RibbonButton10.SmallImage = CType(resources.GetObject("RibbonButton10.SmallImage"), System.Drawing.Image)
        Me.RibbonButton10.Text = "Cabletray"
        '
        'RibbonButton11
        '
        Me.RibbonButton11.LargeImage = CType(resources.GetObject("RibbonButton11.LargeImage"), System.Drawing.Image)
        Me.RibbonButton11.Name = "RibbonButton11"
        Me.RibbonButton11.SmallImage = CType(resources.GetObject("RibbonButton11.SmallImage"), System.Drawing.Image)
        Me.RibbonButton11.Text = "Cable"
        '
        'RibbonButton12
        '
        Me.RibbonButton12.LargeImage = CType(resources.GetObject("RibbonButton12.LargeImage"), System.Drawing.Image)
        Me.RibbonButton12.Name = "RibbonButton12"
        Me.RibbonButton12.SmallImage = CType(resources.GetObject("RibbonButton12.SmallImage"), System.Drawing.Image)
        Me.RibbonButton12.Text = "Wires"
        '
        'RibbonButton52
        '
        Me.RibbonButton52.LargeImage = CType(resources.GetObject("RibbonButton52.LargeImage"), System.Drawing.Image)
        Me.RibbonButton52.Name = "RibbonButton52"
        Me.RibbonButton52.Text = "Reel"
        '
        'RibbonSeparator17
        '
        Me.RibbonSeparator17.Name = "RibbonSeparator17"
        '
        'RibbonButton95
        '
        Me.RibbonButton95.LargeImage = CType(resources.GetObject("RibbonButton95.LargeImage"), System.Drawing.Image)
        Me.RibbonButton95.Name = "RibbonButton95"
        Me.RibbonButton95.Text = "Cable code Management"
        '
        'RibbonButton22
        '
        Me.RibbonButton22.LargeImage = CType(resources.GetObject("RibbonButton22.LargeImage"), System.Drawing.Image)
        Me.RibbonButton22.Name = "RibbonButton22"
        Me.RibbonButton22.Text = "Null cable code Managment"
        '
        'RibbonGroup10
        '
        Me.RibbonGroup10.Items.Add(Me.RibbonButton13)
        Me.RibbonGroup10.Items.Add(Me.RibbonButton14)
        Me.RibbonGroup10.Items.Add(Me.RibbonButton15)
        Me.RibbonGroup10.Name = "RibbonGroup10"
        Me.RibbonGroup10.Text = "C.evo db System"
        '
        'RibbonButton13
        '
        Me.RibbonButton13.Name = "RibbonButton13"
        Me.RibbonButton13.SmallImage = CType(resources.GetObject("RibbonButton13.SmallImage"), System.Drawing.Image)
        Me.RibbonButton13.Text = "C.evo cabletray"
        '
        'RibbonButton14
        '
        Me.RibbonButton14.Name = "RibbonButton14"
        Me.RibbonButton14.SmallImage = CType(resources.GetObject("RibbonButton14.SmallImage"), System.Drawing.Image)
        Me.RibbonButton14.Text = "C.evo cable"
        '
        'RibbonButton15
        '
        Me.RibbonButton15.Name = "RibbonButton15"
        Me.RibbonButton15.SmallImage = CType(resources.GetObject("RibbonButton15.SmallImage"), System.Drawing.Image)
        Me.RibbonButton15.Text = "C.evo wires"
        '
        'RibbonTab5
        '
        Me.RibbonTab5.Groups.Add(Me.RibbonGroup9)
        Me.RibbonTab5.Groups.Add(Me.RibbonGroup24)
        Me.RibbonTab5.Groups.Add(Me.RibbonGroup18)
        Me.RibbonTab5.Name = "RibbonTab5"
        Me.RibbonTab5.Text = "C.evo Support"
        '
        'RibbonGroup9
        '
        Me.RibbonGroup9.Items.Add(Me.RibbonButton46)
        Me.RibbonGroup9.Items.Add(Me.RibbonSeparator13)
        Me.RibbonGroup9.Items.Add(Me.RibbonCheckBox9)
        Me.RibbonGroup9.Items.Add(Me.RibbonComboBox3)
        Me.RibbonGroup9.Name = "RibbonGroup9"
        Me.RibbonGroup9.Text = "Support Tools"
        '
        'RibbonButton46
        '
        Me.RibbonButton46.LargeImage = CType(resources.GetObject("RibbonButton46.LargeImage"), System.Drawing.Image)
        Me.RibbonButton46.Name = "RibbonButton46"
        Me.RibbonButton46.SmallImage = CType(resources.GetObject("RibbonButton46.SmallImage"), System.Drawing.Image)
        Me.RibbonButton46.Text = "Check JOB database"
        '
        'RibbonSeparator13
        '
        Me.RibbonSeparator13.Name = "RibbonSeparator13"
        '
        'RibbonCheckBox9
        '
        Me.RibbonCheckBox9.Name = "RibbonCheckBox9"
        Me.RibbonCheckBox9.Text = "L.F. Last session"
        Me.RibbonCheckBox9.ToolTip = "Network ver. Local Filling - Last session"
        '
        'RibbonComboBox3
        '
        Me.RibbonComboBox3.Label = "Ref. Board:"
        Me.RibbonComboBox3.Name = "RibbonComboBox3"
        '
        'RibbonGroup24
        '
        Me.RibbonGroup24.Items.Add(Me.RibbonComboBox1)
        Me.RibbonGroup24.Items.Add(Me.RibbonComboBox2)
        Me.RibbonGroup24.Items.Add(Me.RibbonSeparator5)
        Me.RibbonGroup24.Items.Add(Me.RibbonCheckBox1)
        Me.RibbonGroup24.Items.Add(Me.RibbonCheckBox2)
        Me.RibbonGroup24.Items.Add(Me.RibbonCheckBox3)
        Me.RibbonGroup24.Name = "RibbonGroup24"
        Me.RibbonGroup24.Text = "C.evo Config"
        '
        'RibbonComboBox1
        '
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton81)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton82)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton83)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton84)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton85)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton86)
        Me.RibbonComboBox1.Label = "Autosize grid "
        Me.RibbonComboBox1.Name = "RibbonComboBox1"
        Me.RibbonComboBox1.TextAreaWidth = 100
        '
        'RibbonButton81
        '
        Me.RibbonButton81.Name = "RibbonButton81"
        Me.RibbonButton81.Text = "All Cells"
        '
        'RibbonButton82
        '
        Me.RibbonButton82.Name = "RibbonButton82"
        Me.RibbonButton82.Text = "All Cells Header"
        '
        'RibbonButton83
        '
        Me.RibbonButton83.Name = "RibbonButton83"
        Me.RibbonButton83.Text = "Column Header"
        '
        'RibbonButton84
        '
        Me.RibbonButton84.Name = "RibbonButton84"
        Me.RibbonButton84.Text = "Displayed Cells"
        '
        'RibbonButton85
        '
        Me.RibbonButton85.Name = "RibbonButton85"
        Me.RibbonButton85.Text = "Displayed Cells Header"
        '
        'RibbonButton86
        '
        Me.RibbonButton86.Name = "RibbonButton86"
        Me.RibbonButton86.Text = "None"
        '
        'RibbonComboBox2
        '
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton50)
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton51)
        Me.RibbonComboBox2.Label = "Grid selection"
        Me.RibbonComboBox2.Name = "RibbonComboBox2"
        Me.RibbonComboBox2.TextAreaWidth = 100
        '
        'RibbonButton50
        '
        Me.RibbonButton50.Name = "RibbonButton50"
        Me.RibbonButton50.Text = "Cell Select"
        '
        'RibbonButton51
        '
        Me.RibbonButton51.Name = "RibbonButton51"
        Me.RibbonButton51.Text = "Full Row Select"
        '
        'RibbonSeparator5
        '
        Me.RibbonSeparator5.Name = "RibbonSeparator5"
        '
        'RibbonCheckBox1
        '
        Me.RibbonCheckBox1.Checked = True
        Me.RibbonCheckBox1.Name = "RibbonCheckBox1"
        Me.RibbonCheckBox1.Text = "Cable grid color"
        '
        'RibbonCheckBox2
        '
        Me.RibbonCheckBox2.Checked = True
        Me.RibbonCheckBox2.Name = "RibbonCheckBox2"
        Me.RibbonCheckBox2.Text = "Color cable revision"
        '
        'RibbonCheckBox3
        '
        Me.RibbonCheckBox3.Checked = True
        Me.RibbonCheckBox3.Name = "RibbonCheckBox3"
        Me.RibbonCheckBox3.Text = "Color row check"
        '
        'RibbonGroup18
        '
        Me.RibbonGroup18.Items.Add(Me.RibbonMenu10)
        Me.RibbonGroup18.Items.Add(Me.RibbonCheckBox4)
        Me.RibbonGroup18.Items.Add(Me.RibbonCheckBox5)
        Me.RibbonGroup18.Name = "RibbonGroup18"
        Me.RibbonGroup18.Text = "C.evo Style"
        '
        'RibbonMenu10
        '
        Me.RibbonMenu10.Items.Add(Me.RibbonButton76)
        Me.RibbonMenu10.Items.Add(Me.RibbonButton77)
        Me.RibbonMenu10.Items.Add(Me.RibbonButton78)
        Me.RibbonMenu10.Items.Add(Me.RibbonButton79)
        Me.RibbonMenu10.Items.Add(Me.RibbonButton80)
        Me.RibbonMenu10.LargeImage = CType(resources.GetObject("RibbonMenu10.LargeImage"), System.Drawing.Image)
        Me.RibbonMenu10.Name = "RibbonMenu10"
        Me.RibbonMenu10.Text = "Win Style"
        '
        'RibbonButton76
        '
        Me.RibbonButton76.Name = "RibbonButton76"
        Me.RibbonButton76.Text = "Cascade"
        '
        'RibbonButton77
        '
        Me.RibbonButton77.Name = "RibbonButton77"
        Me.RibbonButton77.Text = "Tile Vertical"
        '
        'RibbonButton78
        '
        Me.RibbonButton78.Name = "RibbonButton78"
        Me.RibbonButton78.Text = "Tile Horizontal"
        '
        'RibbonButton79
        '
        Me.RibbonButton79.Name = "RibbonButton79"
        Me.RibbonButton79.Text = "Close All"
        '
        'RibbonButton80
        '
        Me.RibbonButton80.Name = "RibbonButton80"
        Me.RibbonButton80.Text = "Arrenge Icons"
        '
        'RibbonCheckBox4
        '
        Me.RibbonCheckBox4.Checked = True
        Me.RibbonCheckBox4.Name = "RibbonCheckBox4"
        Me.RibbonCheckBox4.Text = "Status Bar view"
        '
        'RibbonCheckBox5
        '
        Me.RibbonCheckBox5.Name = "RibbonCheckBox5"
        Me.RibbonCheckBox5.Text = "Minimize ribbon"
        '
        'RibbonTab6
        '
        Me.RibbonTab6.Groups.Add(Me.RibbonGroup15)
        Me.RibbonTab6.Groups.Add(Me.RibbonGroup19)
        Me.RibbonTab6.Groups.Add(Me.RibbonGroup20)
        Me.RibbonTab6.Groups.Add(Me.RibbonGroup21)
        Me.RibbonTab6.Groups.Add(Me.RibbonGroup16)
        Me.RibbonTab6.Groups.Add(Me.RibbonGroup22)
        Me.RibbonTab6.Name = "RibbonTab6"
        Me.RibbonTab6.Text = "Info"
        '
        'RibbonGroup15
        '
        Me.RibbonGroup15.Items.Add(Me.RibbonButton55)
        Me.RibbonGroup15.Name = "RibbonGroup15"
        Me.RibbonGroup15.Text = "Info"
        '
        'RibbonButton55
        '
        Me.RibbonButton55.LargeImage = CType(resources.GetObject("RibbonButton55.LargeImage"), System.Drawing.Image)
        Me.RibbonButton55.Name = "RibbonButton55"
        Me.RibbonButton55.Text = "About DalroZo"
        '
        'RibbonGroup19
        '
        Me.RibbonGroup19.Items.Add(Me.RibbonButton57)
        Me.RibbonGroup19.Items.Add(Me.RibbonButton56)
        Me.RibbonGroup19.Name = "RibbonGroup19"
        Me.RibbonGroup19.Text = "Solvanex Automation"
        '
        'RibbonButton57
        '
        Me.RibbonButton57.LargeImage = CType(resources.GetObject("RibbonButton57.LargeImage"), System.Drawing.Image)
        Me.RibbonButton57.Name = "RibbonButton57"
        Me.RibbonButton57.SmallImage = CType(resources.GetObject("RibbonButton57.SmallImage"), System.Drawing.Image)
        Me.RibbonButton57.Text = "DA E-Mail for HELP"
        '
        'RibbonButton56
        '
        Me.RibbonButton56.LargeImage = CType(resources.GetObject("RibbonButton56.LargeImage"), System.Drawing.Image)
        Me.RibbonButton56.Name = "RibbonButton56"
        Me.RibbonButton56.SmallImage = CType(resources.GetObject("RibbonButton56.SmallImage"), System.Drawing.Image)
        Me.RibbonButton56.Text = "DA WEB Home page"
        '
        'RibbonGroup20
        '
        Me.RibbonGroup20.Items.Add(Me.RibbonButton59)
        Me.RibbonGroup20.Items.Add(Me.RibbonButton58)
        Me.RibbonGroup20.Name = "RibbonGroup20"
        Me.RibbonGroup20.Text = "QUAVANOR Office Automation"
        '
        'RibbonButton59
        '
        Me.RibbonButton59.LargeImage = CType(resources.GetObject("RibbonButton59.LargeImage"), System.Drawing.Image)
        Me.RibbonButton59.Name = "RibbonButton59"
        Me.RibbonButton59.SmallImage = CType(resources.GetObject("RibbonButton59.SmallImage"), System.Drawing.Image)
        Me.RibbonButton59.Text = "Quavanor E-Mail"
        '
        'RibbonButton58
        '
        Me.RibbonButton58.LargeImage = CType(resources.GetObject("RibbonButton58.LargeImage"), System.Drawing.Image)
        Me.RibbonButton58.Name = "RibbonButton58"
        Me.RibbonButton58.SmallImage = CType(resources.GetObject("RibbonButton58.SmallImage"), System.Drawing.Image)
        Me.RibbonButton58.Text = "Quavanor WEB Home page"
        '
        'RibbonGroup21
        '
        Me.RibbonGroup21.Items.Add(Me.RibbonButton60)
        Me.RibbonGroup21.Items.Add(Me.RibbonButton54)
        Me.RibbonGroup21.Name = "RibbonGroup21"
        Me.RibbonGroup21.Text = "License Agreement"
        '
        'RibbonButton60
        '
        Me.RibbonButton60.LargeImage = CType(resources.GetObject("RibbonButton60.LargeImage"), System.Drawing.Image)
        Me.RibbonButton60.Name = "RibbonButton60"
        Me.RibbonButton60.SmallImage = CType(resources.GetObject("RibbonButton60.SmallImage"), System.Drawing.Image)
        Me.RibbonButton60.Text = "Contractual document"
        '
        'RibbonButton54
        '
        Me.RibbonButton54.LargeImage = CType(resources.GetObject("RibbonButton54.LargeImage"), System.Drawing.Image)
        Me.RibbonButton54.Name = "RibbonButton54"
        Me.RibbonButton54.Text = "Activation CODE"
        '
        'RibbonGroup16
        '
        Me.RibbonGroup16.Items.Add(Me.RibbonButton61)
        Me.RibbonGroup16.Name = "RibbonGroup16"
        Me.RibbonGroup16.Text = "C.evo Users"
        '
        'RibbonButton61
        '
        Me.RibbonButton61.LargeImage = CType(resources.GetObject("RibbonButton61.LargeImage"), System.Drawing.Image)
        Me.RibbonButton61.Name = "RibbonButton61"
        Me.RibbonButton61.SmallImage = CType(resources.GetObject("RibbonButton61.SmallImage"), System.Drawing.Image)
        Me.RibbonButton61.Text = "Users management"
        '
        'RibbonGroup22
        '
        Me.RibbonGroup22.Items.Add(Me.RibbonMenu2)
        Me.RibbonGroup22.Items.Add(Me.RibbonMenu3)
        Me.RibbonGroup22.Items.Add(Me.RibbonButton47)
        Me.RibbonGroup22.Name = "RibbonGroup22"
        Me.RibbonGroup22.Text = "C.evo Tools"
        '
        'RibbonMenu2
        '
        Me.RibbonMenu2.Items.Add(Me.RibbonButton73)
        Me.RibbonMenu2.Items.Add(Me.RibbonSeparator11)
        Me.RibbonMenu2.Items.Add(Me.RibbonButton74)
        Me.RibbonMenu2.Items.Add(Me.RibbonButton75)
        Me.RibbonMenu2.Items.Add(Me.RibbonButton91)
        Me.RibbonMenu2.Items.Add(Me.RibbonButton96)
        Me.RibbonMenu2.Name = "RibbonMenu2"
        Me.RibbonMenu2.SmallImage = CType(resources.GetObject("RibbonMenu2.SmallImage"), System.Drawing.Image)
        Me.RibbonMenu2.Text = "Solvanex Automation tools"
        '
        'RibbonButton73
        '
        Me.RibbonButton73.Name = "RibbonButton73"
        Me.RibbonButton73.Text = "Cable encrypt "
        '
        'RibbonSeparator11
        '
        Me.RibbonSeparator11.Name = "RibbonSeparator11"
        '
        'RibbonButton74
        '
        Me.RibbonButton74.Name = "RibbonButton74"
        Me.RibbonButton74.Text = "Cable decrypt - All CABLE Update field PROTECTED"
        '
        'RibbonButton75
        '
        Me.RibbonButton75.Name = "RibbonButton75"
        Me.RibbonButton75.Text = "Cable decrypt - Selective CABLE NOT Update field PROTECTED"
        '
        'RibbonButton91
        '
        Me.RibbonButton91.Name = "RibbonButton91"
        Me.RibbonButton91.Text = "Cable decrypt - All CABLE NOT Update field PROTECTED"
        '
        'RibbonButton96
        '
        Me.RibbonButton96.Name = "RibbonButton96"
        Me.RibbonButton96.Text = "Cable decrypt 2014 - All CABLE NOT Update field PROTECTED"
        '
        'RibbonMenu3
        '
        Me.RibbonMenu3.Items.Add(Me.RibbonButton62)
        Me.RibbonMenu3.Items.Add(Me.RibbonButton68)
        Me.RibbonMenu3.Items.Add(Me.RibbonSeparator9)
        Me.RibbonMenu3.Items.Add(Me.RibbonButton69)
        Me.RibbonMenu3.Items.Add(Me.RibbonButton70)
        Me.RibbonMenu3.Items.Add(Me.RibbonSeparator10)
        Me.RibbonMenu3.Items.Add(Me.RibbonButton71)
        Me.RibbonMenu3.Items.Add(Me.RibbonButton72)
        Me.RibbonMenu3.Items.Add(Me.RibbonSeparator12)
        Me.RibbonMenu3.Items.Add(Me.RibbonButton18)
        Me.RibbonMenu3.Name = "RibbonMenu3"
        Me.RibbonMenu3.SmallImage = CType(resources.GetObject("RibbonMenu3.SmallImage"), System.Drawing.Image)
        Me.RibbonMenu3.Text = "Administrator tools"
        '
        'RibbonButton62
        '
        Me.RibbonButton62.Name = "RibbonButton62"
        Me.RibbonButton62.Text = "Project event management"
        '
        'RibbonButton68
        '
        Me.RibbonButton68.Name = "RibbonButton68"
        Me.RibbonButton68.Text = "Project statistics data"
        '
        'RibbonSeparator9
        '
        Me.RibbonSeparator9.Name = "RibbonSeparator9"
        '
        'RibbonButton69
        '
        Me.RibbonButton69.Name = "RibbonButton69"
        Me.RibbonButton69.Text = "Clear accdb pass"
        '
        'RibbonButton70
        '
        Me.RibbonButton70.Name = "RibbonButton70"
        Me.RibbonButton70.Text = "Delete USER db list"
        '
        'RibbonSeparator10
        '
        Me.RibbonSeparator10.Name = "RibbonSeparator10"
        '
        'RibbonButton71
        '
        Me.RibbonButton71.Name = "RibbonButton71"
        Me.RibbonButton71.Text = "Delete all data current JOB"
        '
        'RibbonButton72
        '
        Me.RibbonButton72.Name = "RibbonButton72"
        Me.RibbonButton72.Text = "Tools"
        '
        'RibbonSeparator12
        '
        Me.RibbonSeparator12.Name = "RibbonSeparator12"
        '
        'RibbonButton18
        '
        Me.RibbonButton18.Name = "RibbonButton18"
        Me.RibbonButton18.Text = "Resolution screen"
        '
        'RibbonButton47
        '
        Me.RibbonButton47.Name = "RibbonButton47"
        Me.RibbonButton47.SmallImage = CType(resources.GetObject("RibbonButton47.SmallImage"), System.Drawing.Image)
        Me.RibbonButton47.Text = "Job Version"
        '
        'RibbonTopToolBar1
        '
        Me.RibbonTopToolBar1.Name = "RibbonTopToolBar1"
        '
        'MDIParent1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ClientSize = New System.Drawing.Size(1001, 563)
        Me.Controls.Add(Me.C1Ribbon1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.StatusStrip)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Name = "MDIParent1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DalroZo"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Ribbon1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
