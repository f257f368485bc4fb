Partial Class PRJ_Tabella_CAVIevo
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PRJ_Tabella_CAVIevo))
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(Me.components)
        Me.BindingNavigatorCountItem = New System.Windows.Forms.ToolStripLabel()
        Me.BindingNavigatorMoveFirstItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMovePreviousItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New System.Windows.Forms.ToolStripTextBox()
        Me.BindingNavigatorSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorMoveLastItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BindingNavigatorAddNewItem = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorDeleteItem = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.DeleteFilteredDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAllInterconnectionNoteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetAllCheckToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WiresInterconnectedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CableWithChapterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CableWithoutChapterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceSelectedCHARToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.SearchWithCTRLFieldToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceCTRLFieldWithNothingcurrcolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceCTRLFieldWithSpecificCHARcurrcolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem30 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CurrentCableToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllCablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertBridgeConnectionToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertNewBridgeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteExeistingBridgeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.SearchDynamicBridgeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem32 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableOfCablesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InterconnectionListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutohideWireViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.QRCodeAlwaysActiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.ViewAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Zoom50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom60 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom70 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom80 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom90 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom120 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom150 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zoom200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.StartUP_Label = New System.Windows.Forms.ToolStripLabel()
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        Me.c1Command1 = New C1.Win.C1Command.C1Command()
        Me.BindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.C1StatusBar1 = New C1.Win.C1Ribbon.C1StatusBar()
        Me.RibbonComboBox3 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonToggleButton1 = New C1.Win.C1Ribbon.RibbonToggleButton()
        Me.RibbonSeparator1 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonComboBox1 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonButton1 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton2 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton3 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton5 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton6 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton7 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton24 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton25 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton26 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator2 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton17 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton18 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton19 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonComboBox4 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonButton27 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton28 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton29 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator3 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonButton20 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton13 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonComboBox5 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonButton21 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonComboBox2 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonButton8 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton9 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton10 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton11 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton12 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton14 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton15 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton16 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton22 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton30 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonSeparator4 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonToggleButton2 = New C1.Win.C1Ribbon.RibbonToggleButton()
        Me.RibbonSeparator6 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.RibbonINFO = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonButton4 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonLabel1 = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonLabel2 = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonLabel3 = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonComboBox7 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonButton23 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton31 = New C1.Win.C1Ribbon.RibbonButton()
        Me.C1TrueDBGrid1 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.C1SplitContainer1 = New C1.Win.C1SplitContainer.C1SplitContainer()
        Me.C1SplitterPanel1 = New C1.Win.C1SplitContainer.C1SplitterPanel()
        Me.C1SplitterPanel2 = New C1.Win.C1SplitContainer.C1SplitterPanel()
        Me.C1TrueDBGrid2 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.C1CommandDock1 = New C1.Win.C1Command.C1CommandDock()
        Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.C1FlexGrid1 = New C1.Win.C1FlexGrid.C1FlexGrid()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1SplitContainer1.SuspendLayout()
        Me.C1SplitterPanel1.SuspendLayout()
        Me.C1SplitterPanel2.SuspendLayout()
        CType(Me.C1TrueDBGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1CommandDock1.SuspendLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.BindingSource = Me.BindingSource1
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.ToolStripButton4, Me.ToolStripButton3, Me.ToolStripButton5, Me.ToolStripSeparator6, Me.ToolStripDropDownButton4, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton3, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator3, Me.StartUP_Label})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator1.MoveFirstItem = Nothing
        Me.BindingNavigator1.MoveLastItem = Nothing
        Me.BindingNavigator1.MoveNextItem = Nothing
        Me.BindingNavigator1.MovePreviousItem = Nothing
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(1419, 25)
        Me.BindingNavigator1.TabIndex = 2
        Me.BindingNavigator1.Text = "BindingNavigator1"
        '
        'BindingNavigatorCountItem
        '
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Size = New System.Drawing.Size(34, 22)
        Me.BindingNavigatorCountItem.Text = "di {0}"
        Me.BindingNavigatorCountItem.ToolTipText = "Numero totale di elementi"
        '
        'BindingNavigatorMoveFirstItem
        '
        Me.BindingNavigatorMoveFirstItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveFirstItem.Image = CType(resources.GetObject("BindingNavigatorMoveFirstItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveFirstItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveFirstItem.Text = "Sposta in prima posizione"
        '
        'BindingNavigatorMovePreviousItem
        '
        Me.BindingNavigatorMovePreviousItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMovePreviousItem.Image = CType(resources.GetObject("BindingNavigatorMovePreviousItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMovePreviousItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMovePreviousItem.Text = "Sposta indietro"
        '
        'BindingNavigatorSeparator
        '
        Me.BindingNavigatorSeparator.Name = "BindingNavigatorSeparator"
        Me.BindingNavigatorSeparator.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorPositionItem
        '
        Me.BindingNavigatorPositionItem.AccessibleName = "Posizione"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorPositionItem.Text = "0"
        Me.BindingNavigatorPositionItem.ToolTipText = "Posizione corrente"
        '
        'BindingNavigatorSeparator1
        '
        Me.BindingNavigatorSeparator1.Name = "BindingNavigatorSeparator1"
        Me.BindingNavigatorSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorMoveNextItem
        '
        Me.BindingNavigatorMoveNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveNextItem.Image = CType(resources.GetObject("BindingNavigatorMoveNextItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveNextItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveNextItem.Text = "Sposta avanti"
        '
        'BindingNavigatorMoveLastItem
        '
        Me.BindingNavigatorMoveLastItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BindingNavigatorMoveLastItem.Image = CType(resources.GetObject("BindingNavigatorMoveLastItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorMoveLastItem.Size = New System.Drawing.Size(23, 22)
        Me.BindingNavigatorMoveLastItem.Text = "Sposta in ultima posizione"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'BindingNavigatorAddNewItem
        '
        Me.BindingNavigatorAddNewItem.Image = CType(resources.GetObject("BindingNavigatorAddNewItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorAddNewItem.Name = "BindingNavigatorAddNewItem"
        Me.BindingNavigatorAddNewItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorAddNewItem.Size = New System.Drawing.Size(74, 22)
        Me.BindingNavigatorAddNewItem.Text = "&Add new"
        Me.BindingNavigatorAddNewItem.ToolTipText = "Add new"
        '
        'BindingNavigatorDeleteItem
        '
        Me.BindingNavigatorDeleteItem.Image = CType(resources.GetObject("BindingNavigatorDeleteItem.Image"), System.Drawing.Image)
        Me.BindingNavigatorDeleteItem.Name = "BindingNavigatorDeleteItem"
        Me.BindingNavigatorDeleteItem.RightToLeftAutoMirrorImage = True
        Me.BindingNavigatorDeleteItem.Size = New System.Drawing.Size(60, 22)
        Me.BindingNavigatorDeleteItem.Text = "&Delete"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripButton1.Text = "&Save"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(60, 22)
        Me.ToolStripButton4.Text = "Interc."
        Me.ToolStripButton4.ToolTipText = "View interconnection list"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(58, 22)
        Me.ToolStripButton3.Text = "Prj.db"
        Me.ToolStripButton3.ToolTipText = "Project db system"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Image = CType(resources.GetObject("ToolStripButton5.Image"), System.Drawing.Image)
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(63, 22)
        Me.ToolStripButton5.Text = "+Code"
        Me.ToolStripButton5.ToolTipText = "Apply data from Project db System"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton4
        '
        Me.ToolStripDropDownButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeleteFilteredDataToolStripMenuItem, Me.ToolStripSeparator8, Me.ToolStripMenuItem24, Me.DeleteAllInterconnectionNoteToolStripMenuItem, Me.ResetAllCheckToolStripMenuItem, Me.WiresInterconnectedToolStripMenuItem, Me.ToolStripMenuItem27, Me.ReplaceDataToolStripMenuItem, Me.ToolStripSeparator13, Me.ToolStripMenuItem30, Me.ToolStripSeparator14, Me.InsertBridgeConnectionToolStripMenuItem, Me.ToolStripSeparator5, Me.ToolStripMenuItem32})
        Me.ToolStripDropDownButton4.Image = CType(resources.GetObject("ToolStripDropDownButton4.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton4.Name = "ToolStripDropDownButton4"
        Me.ToolStripDropDownButton4.Size = New System.Drawing.Size(64, 22)
        Me.ToolStripDropDownButton4.Text = "Tools"
        '
        'DeleteFilteredDataToolStripMenuItem
        '
        Me.DeleteFilteredDataToolStripMenuItem.Name = "DeleteFilteredDataToolStripMenuItem"
        Me.DeleteFilteredDataToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.DeleteFilteredDataToolStripMenuItem.Text = "Delete Filtered data"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(238, 6)
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItem24.Text = "Delete all cables note"
        '
        'DeleteAllInterconnectionNoteToolStripMenuItem
        '
        Me.DeleteAllInterconnectionNoteToolStripMenuItem.Name = "DeleteAllInterconnectionNoteToolStripMenuItem"
        Me.DeleteAllInterconnectionNoteToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.DeleteAllInterconnectionNoteToolStripMenuItem.Text = "Delete all interconnections note"
        '
        'ResetAllCheckToolStripMenuItem
        '
        Me.ResetAllCheckToolStripMenuItem.Name = "ResetAllCheckToolStripMenuItem"
        Me.ResetAllCheckToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ResetAllCheckToolStripMenuItem.Text = "Reset all check"
        '
        'WiresInterconnectedToolStripMenuItem
        '
        Me.WiresInterconnectedToolStripMenuItem.Name = "WiresInterconnectedToolStripMenuItem"
        Me.WiresInterconnectedToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.WiresInterconnectedToolStripMenuItem.Text = "Wires Interconnected"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CableWithChapterToolStripMenuItem, Me.CableWithoutChapterToolStripMenuItem})
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItem27.Text = "Filtered Data"
        '
        'CableWithChapterToolStripMenuItem
        '
        Me.CableWithChapterToolStripMenuItem.Name = "CableWithChapterToolStripMenuItem"
        Me.CableWithChapterToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.CableWithChapterToolStripMenuItem.Text = "Cable with chapter"
        '
        'CableWithoutChapterToolStripMenuItem
        '
        Me.CableWithoutChapterToolStripMenuItem.Name = "CableWithoutChapterToolStripMenuItem"
        Me.CableWithoutChapterToolStripMenuItem.Size = New System.Drawing.Size(191, 22)
        Me.CableWithoutChapterToolStripMenuItem.Text = "Cable without chapter"
        '
        'ReplaceDataToolStripMenuItem
        '
        Me.ReplaceDataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReplaceSelectedCHARToolStripMenuItem, Me.ToolStripSeparator16, Me.SearchWithCTRLFieldToolStripMenuItem, Me.ReplaceCTRLFieldWithNothingcurrcolToolStripMenuItem, Me.ReplaceCTRLFieldWithSpecificCHARcurrcolToolStripMenuItem})
        Me.ReplaceDataToolStripMenuItem.Name = "ReplaceDataToolStripMenuItem"
        Me.ReplaceDataToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.ReplaceDataToolStripMenuItem.Text = "Replace Data"
        '
        'ReplaceSelectedCHARToolStripMenuItem
        '
        Me.ReplaceSelectedCHARToolStripMenuItem.Name = "ReplaceSelectedCHARToolStripMenuItem"
        Me.ReplaceSelectedCHARToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.ReplaceSelectedCHARToolStripMenuItem.Text = "Replace specific CHAR (curr.col.)"
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(327, 6)
        '
        'SearchWithCTRLFieldToolStripMenuItem
        '
        Me.SearchWithCTRLFieldToolStripMenuItem.Name = "SearchWithCTRLFieldToolStripMenuItem"
        Me.SearchWithCTRLFieldToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.SearchWithCTRLFieldToolStripMenuItem.Text = "Search row with CTRL field"
        '
        'ReplaceCTRLFieldWithNothingcurrcolToolStripMenuItem
        '
        Me.ReplaceCTRLFieldWithNothingcurrcolToolStripMenuItem.Name = "ReplaceCTRLFieldWithNothingcurrcolToolStripMenuItem"
        Me.ReplaceCTRLFieldWithNothingcurrcolToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.ReplaceCTRLFieldWithNothingcurrcolToolStripMenuItem.Text = "Replace CTRL field with nothing (curr.col.)"
        '
        'ReplaceCTRLFieldWithSpecificCHARcurrcolToolStripMenuItem
        '
        Me.ReplaceCTRLFieldWithSpecificCHARcurrcolToolStripMenuItem.Name = "ReplaceCTRLFieldWithSpecificCHARcurrcolToolStripMenuItem"
        Me.ReplaceCTRLFieldWithSpecificCHARcurrcolToolStripMenuItem.Size = New System.Drawing.Size(330, 22)
        Me.ReplaceCTRLFieldWithSpecificCHARcurrcolToolStripMenuItem.Text = "Replace CTRL field with specific CHAR (curr.col.)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(238, 6)
        '
        'ToolStripMenuItem30
        '
        Me.ToolStripMenuItem30.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrentCableToolStripMenuItem, Me.AllCablesToolStripMenuItem})
        Me.ToolStripMenuItem30.Name = "ToolStripMenuItem30"
        Me.ToolStripMenuItem30.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItem30.Text = "Cable Length recalculation"
        '
        'CurrentCableToolStripMenuItem
        '
        Me.CurrentCableToolStripMenuItem.Name = "CurrentCableToolStripMenuItem"
        Me.CurrentCableToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.CurrentCableToolStripMenuItem.Text = "Current Cable"
        '
        'AllCablesToolStripMenuItem
        '
        Me.AllCablesToolStripMenuItem.Name = "AllCablesToolStripMenuItem"
        Me.AllCablesToolStripMenuItem.Size = New System.Drawing.Size(147, 22)
        Me.AllCablesToolStripMenuItem.Text = "All cables"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(238, 6)
        '
        'InsertBridgeConnectionToolStripMenuItem
        '
        Me.InsertBridgeConnectionToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertNewBridgeToolStripMenuItem, Me.DeleteExeistingBridgeToolStripMenuItem, Me.ToolStripSeparator9, Me.SearchDynamicBridgeToolStripMenuItem})
        Me.InsertBridgeConnectionToolStripMenuItem.Name = "InsertBridgeConnectionToolStripMenuItem"
        Me.InsertBridgeConnectionToolStripMenuItem.Size = New System.Drawing.Size(241, 22)
        Me.InsertBridgeConnectionToolStripMenuItem.Text = "Dynamic Bridge F5"
        '
        'InsertNewBridgeToolStripMenuItem
        '
        Me.InsertNewBridgeToolStripMenuItem.Name = "InsertNewBridgeToolStripMenuItem"
        Me.InsertNewBridgeToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.InsertNewBridgeToolStripMenuItem.Text = "Insert new Bridge"
        '
        'DeleteExeistingBridgeToolStripMenuItem
        '
        Me.DeleteExeistingBridgeToolStripMenuItem.Name = "DeleteExeistingBridgeToolStripMenuItem"
        Me.DeleteExeistingBridgeToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.DeleteExeistingBridgeToolStripMenuItem.Text = "Delete existing Bridge"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(193, 6)
        '
        'SearchDynamicBridgeToolStripMenuItem
        '
        Me.SearchDynamicBridgeToolStripMenuItem.Name = "SearchDynamicBridgeToolStripMenuItem"
        Me.SearchDynamicBridgeToolStripMenuItem.Size = New System.Drawing.Size(196, 22)
        Me.SearchDynamicBridgeToolStripMenuItem.Text = "Search Dynamic Bridge"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(238, 6)
        '
        'ToolStripMenuItem32
        '
        Me.ToolStripMenuItem32.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TableOfCablesToolStripMenuItem, Me.InterconnectionListToolStripMenuItem})
        Me.ToolStripMenuItem32.Name = "ToolStripMenuItem32"
        Me.ToolStripMenuItem32.Size = New System.Drawing.Size(241, 22)
        Me.ToolStripMenuItem32.Text = "Export PDF Suppliers"
        '
        'TableOfCablesToolStripMenuItem
        '
        Me.TableOfCablesToolStripMenuItem.Name = "TableOfCablesToolStripMenuItem"
        Me.TableOfCablesToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.TableOfCablesToolStripMenuItem.Text = "Table of Cables"
        '
        'InterconnectionListToolStripMenuItem
        '
        Me.InterconnectionListToolStripMenuItem.Name = "InterconnectionListToolStripMenuItem"
        Me.InterconnectionListToolStripMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.InterconnectionListToolStripMenuItem.Text = "Interconnection List"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripSeparator4, Me.ToolStripMenuItem4})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(69, 22)
        Me.ToolStripDropDownButton2.Text = "Export"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(157, 22)
        Me.ToolStripMenuItem2.Text = "Export to PDF"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Image = CType(resources.GetObject("ToolStripMenuItem3.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(157, 22)
        Me.ToolStripMenuItem3.Text = "Export to EXCEL"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(154, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(157, 22)
        Me.ToolStripMenuItem4.Text = "Export to ..."
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem9, Me.ToolStripMenuItem10, Me.ToolStripMenuItem11, Me.ToolStripMenuItem16, Me.ToolStripSeparator10, Me.ToolStripMenuItem12, Me.ToolStripMenuItem6, Me.ToolStripSeparator11, Me.ToolStripMenuItem15, Me.ToolStripSeparator7, Me.ToolStripMenuItem5, Me.ToolStripMenuItem13, Me.ToolStripMenuItem14, Me.AutohideWireViewToolStripMenuItem, Me.ToolStripSeparator12, Me.QRCodeAlwaysActiveToolStripMenuItem, Me.ToolStripSeparator15, Me.ViewAllToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(72, 22)
        Me.ToolStripDropDownButton1.Text = "Config"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Checked = True
        Me.ToolStripMenuItem9.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem9.Text = "Aut. Rev. Cable"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Checked = True
        Me.ToolStripMenuItem10.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem10.Text = "Aut. Rev. Interconnection"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Checked = True
        Me.ToolStripMenuItem11.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem11.Text = "Aut. Total Cable Length"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem17, Me.ToolStripMenuItem18})
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem16.Text = "Duplication cable"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(184, 22)
        Me.ToolStripMenuItem17.Text = "Insert after last Cable"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Checked = True
        Me.ToolStripMenuItem18.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(184, 22)
        Me.ToolStripMenuItem18.Text = "Search free Cable"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(218, 6)
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Checked = True
        Me.ToolStripMenuItem12.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem12.Text = "Verify Double Terminal"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Checked = True
        Me.ToolStripMenuItem6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem6.Text = "Verify Noise Level"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(218, 6)
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem15.Text = "Clear int. after import"
        Me.ToolStripMenuItem15.ToolTipText = "Clear interconnection memory after importation"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(218, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Checked = True
        Me.ToolStripMenuItem5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem5.Text = "CableTray Recalculation"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Checked = True
        Me.ToolStripMenuItem13.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem13.Text = "Move on next Cable after F6"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Checked = True
        Me.ToolStripMenuItem14.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem14.Text = "Alert of terminal in excess"
        '
        'AutohideWireViewToolStripMenuItem
        '
        Me.AutohideWireViewToolStripMenuItem.Checked = True
        Me.AutohideWireViewToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.AutohideWireViewToolStripMenuItem.Name = "AutohideWireViewToolStripMenuItem"
        Me.AutohideWireViewToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.AutohideWireViewToolStripMenuItem.Text = "Autohide Wire view"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(218, 6)
        '
        'QRCodeAlwaysActiveToolStripMenuItem
        '
        Me.QRCodeAlwaysActiveToolStripMenuItem.Checked = True
        Me.QRCodeAlwaysActiveToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.QRCodeAlwaysActiveToolStripMenuItem.Name = "QRCodeAlwaysActiveToolStripMenuItem"
        Me.QRCodeAlwaysActiveToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.QRCodeAlwaysActiveToolStripMenuItem.Text = "QR Code always Active"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(218, 6)
        '
        'ViewAllToolStripMenuItem
        '
        Me.ViewAllToolStripMenuItem.Image = CType(resources.GetObject("ViewAllToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ViewAllToolStripMenuItem.Name = "ViewAllToolStripMenuItem"
        Me.ViewAllToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ViewAllToolStripMenuItem.Text = "View All"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(221, 22)
        Me.ToolStripMenuItem1.Text = "Column Filter"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Zoom50, Me.Zoom60, Me.Zoom70, Me.Zoom80, Me.Zoom90, Me.Zoom100, Me.Zoom120, Me.Zoom150, Me.Zoom200})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(68, 22)
        Me.ToolStripDropDownButton3.Text = "Zoom"
        '
        'Zoom50
        '
        Me.Zoom50.Name = "Zoom50"
        Me.Zoom50.Size = New System.Drawing.Size(102, 22)
        Me.Zoom50.Text = "50%"
        '
        'Zoom60
        '
        Me.Zoom60.Name = "Zoom60"
        Me.Zoom60.Size = New System.Drawing.Size(102, 22)
        Me.Zoom60.Text = "60%"
        '
        'Zoom70
        '
        Me.Zoom70.Name = "Zoom70"
        Me.Zoom70.Size = New System.Drawing.Size(102, 22)
        Me.Zoom70.Text = "70%"
        '
        'Zoom80
        '
        Me.Zoom80.Name = "Zoom80"
        Me.Zoom80.Size = New System.Drawing.Size(102, 22)
        Me.Zoom80.Text = "80%"
        '
        'Zoom90
        '
        Me.Zoom90.Name = "Zoom90"
        Me.Zoom90.Size = New System.Drawing.Size(102, 22)
        Me.Zoom90.Text = "90%"
        '
        'Zoom100
        '
        Me.Zoom100.Checked = True
        Me.Zoom100.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Zoom100.Name = "Zoom100"
        Me.Zoom100.Size = New System.Drawing.Size(102, 22)
        Me.Zoom100.Text = "100%"
        '
        'Zoom120
        '
        Me.Zoom120.Name = "Zoom120"
        Me.Zoom120.Size = New System.Drawing.Size(102, 22)
        Me.Zoom120.Text = "120%"
        '
        'Zoom150
        '
        Me.Zoom150.Name = "Zoom150"
        Me.Zoom150.Size = New System.Drawing.Size(102, 22)
        Me.Zoom150.Text = "150%"
        '
        'Zoom200
        '
        Me.Zoom200.Name = "Zoom200"
        Me.Zoom200.Size = New System.Drawing.Size(102, 22)
        Me.Zoom200.Text = "200%"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(45, 22)
        Me.ToolStripButton2.Text = "&Exit"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'StartUP_Label
        '
        Me.StartUP_Label.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.StartUP_Label.Name = "StartUP_Label"
        Me.StartUP_Label.Size = New System.Drawing.Size(79, 22)
        Me.StartUP_Label.Text = "StartUP_Label"
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.c1Command1)
        Me.C1CommandHolder1.Owner = Me
        '
        'c1Command1
        '
        Me.c1Command1.Image = CType(resources.GetObject("c1Command1.Image"), System.Drawing.Image)
        Me.c1Command1.Name = "c1Command1"
        Me.c1Command1.ShortcutText = ""
        Me.c1Command1.Text = "&New"
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.AutoSizeElement = C1.Framework.AutoSizeElement.Width
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonComboBox3)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonToggleButton1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonComboBox1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator2)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonButton17)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonButton18)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonButton19)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonComboBox4)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonButton27)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonButton28)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonButton29)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator3)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonButton20)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonButton13)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonComboBox5)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonButton21)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonComboBox2)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator4)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonToggleButton2)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator6)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonINFO)
        Me.C1StatusBar1.Location = New System.Drawing.Point(0, 660)
        Me.C1StatusBar1.Name = "C1StatusBar1"
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonButton4)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonLabel1)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonLabel2)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonLabel3)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonComboBox7)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonButton23)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonButton31)
        Me.C1StatusBar1.Size = New System.Drawing.Size(1419, 22)
        '
        'RibbonComboBox3
        '
        Me.RibbonComboBox3.Label = "C.mod."
        Me.RibbonComboBox3.Name = "RibbonComboBox3"
        Me.RibbonComboBox3.TextAreaWidth = 1
        '
        'RibbonToggleButton1
        '
        Me.RibbonToggleButton1.Name = "RibbonToggleButton1"
        Me.RibbonToggleButton1.Text = "Bridge View"
        '
        'RibbonSeparator1
        '
        Me.RibbonSeparator1.Name = "RibbonSeparator1"
        '
        'RibbonComboBox1
        '
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton1)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton2)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton3)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton5)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton6)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton7)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton24)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton25)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton26)
        Me.RibbonComboBox1.Label = "Sort Table:"
        Me.RibbonComboBox1.Name = "RibbonComboBox1"
        Me.RibbonComboBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RibbonButton1
        '
        Me.RibbonButton1.Name = "RibbonButton1"
        Me.RibbonButton1.Text = "Cable,From,To"
        '
        'RibbonButton2
        '
        Me.RibbonButton2.Name = "RibbonButton2"
        Me.RibbonButton2.Text = "From,To,Cable"
        '
        'RibbonButton3
        '
        Me.RibbonButton3.Name = "RibbonButton3"
        Me.RibbonButton3.Text = "To,From,Cable"
        '
        'RibbonButton5
        '
        Me.RibbonButton5.Name = "RibbonButton5"
        Me.RibbonButton5.Text = "From,Cable,To"
        '
        'RibbonButton6
        '
        Me.RibbonButton6.Name = "RibbonButton6"
        Me.RibbonButton6.Text = "To,Cable,From"
        '
        'RibbonButton7
        '
        Me.RibbonButton7.Name = "RibbonButton7"
        Me.RibbonButton7.Text = "Reference,Cable"
        '
        'RibbonButton24
        '
        Me.RibbonButton24.Name = "RibbonButton24"
        Me.RibbonButton24.Text = "Cable code"
        '
        'RibbonButton25
        '
        Me.RibbonButton25.Name = "RibbonButton25"
        Me.RibbonButton25.Text = "Cable section"
        '
        'RibbonButton26
        '
        Me.RibbonButton26.Name = "RibbonButton26"
        Me.RibbonButton26.Text = "Cable type"
        '
        'RibbonSeparator2
        '
        Me.RibbonSeparator2.Name = "RibbonSeparator2"
        '
        'RibbonButton17
        '
        Me.RibbonButton17.Name = "RibbonButton17"
        Me.RibbonButton17.Text = "Del Int."
        Me.RibbonButton17.ToolTip = "Delete all interconnection"
        '
        'RibbonButton18
        '
        Me.RibbonButton18.Name = "RibbonButton18"
        Me.RibbonButton18.Text = "Exp.Int."
        Me.RibbonButton18.ToolTip = "Export interconnection"
        '
        'RibbonButton19
        '
        Me.RibbonButton19.Name = "RibbonButton19"
        Me.RibbonButton19.Text = "Imp.Int."
        Me.RibbonButton19.ToolTip = "Import interconnection"
        '
        'RibbonComboBox4
        '
        Me.RibbonComboBox4.Name = "RibbonComboBox4"
        Me.RibbonComboBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RibbonComboBox4.TextAreaWidth = 40
        '
        'RibbonButton27
        '
        Me.RibbonButton27.Name = "RibbonButton27"
        Me.RibbonButton27.Text = "F"
        Me.RibbonButton27.ToolTip = "Import current From interconnection"
        '
        'RibbonButton28
        '
        Me.RibbonButton28.Name = "RibbonButton28"
        Me.RibbonButton28.Text = "T"
        Me.RibbonButton28.ToolTip = "Import current To interconnection"
        '
        'RibbonButton29
        '
        Me.RibbonButton29.Name = "RibbonButton29"
        Me.RibbonButton29.Text = "FT"
        Me.RibbonButton29.ToolTip = "Import current From To interconnection"
        '
        'RibbonSeparator3
        '
        Me.RibbonSeparator3.Name = "RibbonSeparator3"
        '
        'RibbonButton20
        '
        Me.RibbonButton20.Name = "RibbonButton20"
        Me.RibbonButton20.Text = "Dup."
        Me.RibbonButton20.ToolTip = "Cable duplication"
        '
        'RibbonButton13
        '
        Me.RibbonButton13.Name = "RibbonButton13"
        Me.RibbonButton13.Text = "CopyC.C."
        Me.RibbonButton13.ToolTip = "Copy current Cable Code"
        '
        'RibbonComboBox5
        '
        Me.RibbonComboBox5.Name = "RibbonComboBox5"
        Me.RibbonComboBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RibbonComboBox5.TextAreaWidth = 60
        '
        'RibbonButton21
        '
        Me.RibbonButton21.Name = "RibbonButton21"
        Me.RibbonButton21.Text = "PasteC.C."
        Me.RibbonButton21.ToolTip = "Paste Cable Code and clear memory"
        '
        'RibbonComboBox2
        '
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton8)
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton9)
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton10)
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton11)
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton12)
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton14)
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton15)
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton16)
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton22)
        Me.RibbonComboBox2.Items.Add(Me.RibbonButton30)
        Me.RibbonComboBox2.Label = "N.L."
        Me.RibbonComboBox2.Name = "RibbonComboBox2"
        Me.RibbonComboBox2.TextAreaWidth = 10
        Me.RibbonComboBox2.ToolTip = "Noise Level"
        '
        'RibbonButton8
        '
        Me.RibbonButton8.Name = "RibbonButton8"
        Me.RibbonButton8.Text = "1"
        '
        'RibbonButton9
        '
        Me.RibbonButton9.Name = "RibbonButton9"
        Me.RibbonButton9.Text = "2"
        '
        'RibbonButton10
        '
        Me.RibbonButton10.Name = "RibbonButton10"
        Me.RibbonButton10.Text = "3"
        '
        'RibbonButton11
        '
        Me.RibbonButton11.Name = "RibbonButton11"
        Me.RibbonButton11.Text = "4"
        '
        'RibbonButton12
        '
        Me.RibbonButton12.Name = "RibbonButton12"
        Me.RibbonButton12.Text = "5"
        '
        'RibbonButton14
        '
        Me.RibbonButton14.Name = "RibbonButton14"
        Me.RibbonButton14.Text = "6"
        '
        'RibbonButton15
        '
        Me.RibbonButton15.Name = "RibbonButton15"
        Me.RibbonButton15.Text = "7"
        '
        'RibbonButton16
        '
        Me.RibbonButton16.Name = "RibbonButton16"
        Me.RibbonButton16.Text = "8"
        '
        'RibbonButton22
        '
        Me.RibbonButton22.Name = "RibbonButton22"
        Me.RibbonButton22.Text = "9"
        '
        'RibbonButton30
        '
        Me.RibbonButton30.Name = "RibbonButton30"
        Me.RibbonButton30.Text = "0"
        '
        'RibbonSeparator4
        '
        Me.RibbonSeparator4.Name = "RibbonSeparator4"
        '
        'RibbonToggleButton2
        '
        Me.RibbonToggleButton2.Name = "RibbonToggleButton2"
        Me.RibbonToggleButton2.Text = "Marker"
        Me.RibbonToggleButton2.ToolTip = "Mark current cell"
        '
        'RibbonSeparator6
        '
        Me.RibbonSeparator6.Name = "RibbonSeparator6"
        '
        'RibbonINFO
        '
        Me.RibbonINFO.Name = "RibbonINFO"
        Me.RibbonINFO.Text = "info"
        '
        'RibbonButton4
        '
        Me.RibbonButton4.Name = "RibbonButton4"
        Me.RibbonButton4.Text = "Cable"
        '
        'RibbonLabel1
        '
        Me.RibbonLabel1.Name = "RibbonLabel1"
        Me.RibbonLabel1.Text = "Row"
        '
        'RibbonLabel2
        '
        Me.RibbonLabel2.Name = "RibbonLabel2"
        Me.RibbonLabel2.Text = "Col"
        '
        'RibbonLabel3
        '
        Me.RibbonLabel3.Name = "RibbonLabel3"
        Me.RibbonLabel3.Text = "WireCode"
        '
        'RibbonComboBox7
        '
        Me.RibbonComboBox7.Label = "Network Ref. Board"
        Me.RibbonComboBox7.MaxDropDownItems = 10
        Me.RibbonComboBox7.Name = "RibbonComboBox7"
        Me.RibbonComboBox7.TextAreaWidth = 70
        '
        'RibbonButton23
        '
        Me.RibbonButton23.Name = "RibbonButton23"
        Me.RibbonButton23.Text = "V.All"
        Me.RibbonButton23.ToolTip = "View all cable (Current cable select)"
        '
        'RibbonButton31
        '
        Me.RibbonButton31.Name = "RibbonButton31"
        Me.RibbonButton31.Text = "QR Code"
        Me.RibbonButton31.ToolTip = "Cable QR Code"
        '
        'C1TrueDBGrid1
        '
        Me.C1TrueDBGrid1.AllowAddNew = True
        Me.C1TrueDBGrid1.AllowColMove = False
        Me.C1TrueDBGrid1.AllowDelete = True
        Me.C1TrueDBGrid1.AlternatingRows = True
        Me.C1TrueDBGrid1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.C1TrueDBGrid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.C1TrueDBGrid1.CaptionHeight = 20
        Me.C1TrueDBGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TrueDBGrid1.FilterBar = True
        Me.C1TrueDBGrid1.GroupByCaption = "Drag a column header here to group by that column"
        Me.C1TrueDBGrid1.Images.Add(CType(resources.GetObject("C1TrueDBGrid1.Images"), System.Drawing.Image))
        Me.C1TrueDBGrid1.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGrid1.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRowRaiseCell
        Me.C1TrueDBGrid1.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
        Me.C1TrueDBGrid1.Name = "C1TrueDBGrid1"
        Me.C1TrueDBGrid1.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGrid1.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1TrueDBGrid1.PreviewInfo.ZoomFactor = 75
        Me.C1TrueDBGrid1.PrintInfo.PageSettings = CType(resources.GetObject("C1TrueDBGrid1.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.C1TrueDBGrid1.RowHeight = 20
        Me.C1TrueDBGrid1.Size = New System.Drawing.Size(1419, 295)
        Me.C1TrueDBGrid1.TabIndex = 0
        Me.C1TrueDBGrid1.UseCompatibleTextRendering = False
        Me.C1TrueDBGrid1.PropBag = resources.GetString("C1TrueDBGrid1.PropBag")
        '
        'C1SplitContainer1
        '
        Me.C1SplitContainer1.AutoSizeElement = C1.Framework.AutoSizeElement.Both
        Me.C1SplitContainer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.C1SplitContainer1.CollapsingCueColor = System.Drawing.Color.FromArgb(CType(CType(133, Byte), Integer), CType(CType(133, Byte), Integer), CType(CType(150, Byte), Integer))
        Me.C1SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1SplitContainer1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.C1SplitContainer1.Location = New System.Drawing.Point(0, 25)
        Me.C1SplitContainer1.Name = "C1SplitContainer1"
        Me.C1SplitContainer1.Panels.Add(Me.C1SplitterPanel1)
        Me.C1SplitContainer1.Panels.Add(Me.C1SplitterPanel2)
        Me.C1SplitContainer1.Size = New System.Drawing.Size(1419, 635)
        Me.C1SplitContainer1.TabIndex = 13
        Me.C1SplitContainer1.UseParentVisualStyle = False
        '
        'C1SplitterPanel1
        '
        Me.C1SplitterPanel1.Controls.Add(Me.C1TrueDBGrid1)
        Me.C1SplitterPanel1.HeaderForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.C1SplitterPanel1.Height = 316
        Me.C1SplitterPanel1.Location = New System.Drawing.Point(0, 21)
        Me.C1SplitterPanel1.Name = "C1SplitterPanel1"
        Me.C1SplitterPanel1.Size = New System.Drawing.Size(1419, 295)
        Me.C1SplitterPanel1.SizeRatio = 50.079R
        Me.C1SplitterPanel1.TabIndex = 0
        Me.C1SplitterPanel1.Text = "Table of Cable"
        '
        'C1SplitterPanel2
        '
        Me.C1SplitterPanel2.Controls.Add(Me.C1TrueDBGrid2)
        Me.C1SplitterPanel2.Controls.Add(Me.C1CommandDock1)
        Me.C1SplitterPanel2.HeaderForeColor = System.Drawing.SystemColors.ControlDarkDark
        Me.C1SplitterPanel2.Height = 315
        Me.C1SplitterPanel2.Location = New System.Drawing.Point(0, 341)
        Me.C1SplitterPanel2.MinHeight = 0
        Me.C1SplitterPanel2.Name = "C1SplitterPanel2"
        Me.C1SplitterPanel2.Size = New System.Drawing.Size(1419, 294)
        Me.C1SplitterPanel2.TabIndex = 1
        Me.C1SplitterPanel2.Text = "Interconnection List"
        '
        'C1TrueDBGrid2
        '
        Me.C1TrueDBGrid2.AllowAddNew = True
        Me.C1TrueDBGrid2.AllowColMove = False
        Me.C1TrueDBGrid2.AllowDelete = True
        Me.C1TrueDBGrid2.AlternatingRows = True
        Me.C1TrueDBGrid2.BackColor = System.Drawing.SystemColors.ControlDark
        Me.C1TrueDBGrid2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.C1TrueDBGrid2.CaptionHeight = 20
        Me.C1TrueDBGrid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TrueDBGrid2.GroupByCaption = "Drag a column header here to group by that column"
        Me.C1TrueDBGrid2.Images.Add(CType(resources.GetObject("C1TrueDBGrid2.Images"), System.Drawing.Image))
        Me.C1TrueDBGrid2.Location = New System.Drawing.Point(70, 0)
        Me.C1TrueDBGrid2.Margin = New System.Windows.Forms.Padding(5)
        Me.C1TrueDBGrid2.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRowRaiseCell
        Me.C1TrueDBGrid2.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
        Me.C1TrueDBGrid2.Name = "C1TrueDBGrid2"
        Me.C1TrueDBGrid2.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGrid2.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1TrueDBGrid2.PreviewInfo.ZoomFactor = 75.0R
        Me.C1TrueDBGrid2.PrintInfo.PageSettings = CType(resources.GetObject("C1TrueDBGrid2.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.C1TrueDBGrid2.RowHeight = 18
        Me.C1TrueDBGrid2.Size = New System.Drawing.Size(1349, 294)
        Me.C1TrueDBGrid2.TabIndex = 1
        Me.C1TrueDBGrid2.UseCompatibleTextRendering = False
        Me.C1TrueDBGrid2.PropBag = resources.GetString("C1TrueDBGrid2.PropBag")
        '
        'C1CommandDock1
        '
        Me.C1CommandDock1.Controls.Add(Me.C1DockingTab1)
        Me.C1CommandDock1.Dock = System.Windows.Forms.DockStyle.Left
        Me.C1CommandDock1.Id = 1
        Me.C1CommandDock1.Location = New System.Drawing.Point(0, 0)
        Me.C1CommandDock1.Name = "C1CommandDock1"
        Me.C1CommandDock1.Size = New System.Drawing.Size(70, 294)
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.C1DockingTab1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.C1DockingTab1.CanAutoHide = True
        Me.C1DockingTab1.CanMoveTabs = True
        Me.C1DockingTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.C1DockingTab1.Indent = 2
        Me.C1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.SelectedTabBold = True
        Me.C1DockingTab1.ShowCaption = True
        Me.C1DockingTab1.Size = New System.Drawing.Size(70, 294)
        Me.C1DockingTab1.TabIndex = 0
        Me.C1DockingTab1.TabSizeMode = C1.Win.C1Command.TabSizeModeEnum.Fit
        Me.C1DockingTab1.TabsSpacing = 5
        Me.C1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.OneNote
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.C1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.CaptionVisible = True
        Me.C1DockingTabPage1.Controls.Add(Me.C1FlexGrid1)
        Me.C1DockingTabPage1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(0, 0)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(67, 270)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Text = "Wire"
        '
        'C1FlexGrid1
        '
        Me.C1FlexGrid1.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.C1FlexGrid1.AllowEditing = False
        Me.C1FlexGrid1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.C1FlexGrid1.ColumnInfo = resources.GetString("C1FlexGrid1.ColumnInfo")
        Me.C1FlexGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1FlexGrid1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.C1FlexGrid1.ForeColor = System.Drawing.Color.White
        Me.C1FlexGrid1.HighLight = C1.Win.C1FlexGrid.HighLightEnum.WithFocus
        Me.C1FlexGrid1.Location = New System.Drawing.Point(0, 22)
        Me.C1FlexGrid1.Name = "C1FlexGrid1"
        Me.C1FlexGrid1.Rows.DefaultSize = 19
        Me.C1FlexGrid1.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.C1FlexGrid1.ShowButtons = C1.Win.C1FlexGrid.ShowButtonsEnum.WhenEditing
        Me.C1FlexGrid1.Size = New System.Drawing.Size(67, 248)
        Me.C1FlexGrid1.StyleInfo = resources.GetString("C1FlexGrid1.StyleInfo")
        Me.C1FlexGrid1.TabIndex = 14
        '
        'PRJ_Tabella_CAVIevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1419, 682)
        Me.Controls.Add(Me.C1SplitContainer1)
        Me.Controls.Add(Me.C1StatusBar1)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PRJ_Tabella_CAVIevo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Project -Table of Cable evo"
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1SplitContainer1.ResumeLayout(False)
        Me.C1SplitterPanel1.ResumeLayout(False)
        Me.C1SplitterPanel2.ResumeLayout(False)
        CType(Me.C1TrueDBGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1CommandDock1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1CommandDock1.ResumeLayout(False)
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        CType(Me.C1FlexGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
