Partial Class PRJ_Work_PROGRESSevo
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione forms Windows.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PRJ_Work_PROGRESSevo))
        Dim Style1 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style2 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style3 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style4 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style5 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style6 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style7 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
        Dim Style8 As C1.Win.C1TrueDBGrid.Style = New C1.Win.C1TrueDBGrid.Style()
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
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.BindingNavigatorSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReplaceDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertCableListNToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertSystemsDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertMacroAreaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertPlantUnitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertPlantUnitsNameToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertFloorLevelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertDataFromSystemDBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportSOLVANEXExcelDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SOLVANEXFormatToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportDataForWEBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportDataFromWEBToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MYSQLTextFormatOutputToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintWEBDataToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ViewAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReplaceSpecificCHARcurrcolToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReplaceSpecificCHARcurrcolToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.InsertPlantUnitReferenceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.DimH = New System.Windows.Forms.ToolStripLabel()
        Me.DimW = New System.Windows.Forms.ToolStripLabel()
        Me.StartUP_Label = New System.Windows.Forms.ToolStripLabel()
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        Me.c1Command1 = New C1.Win.C1Command.C1Command()
        Me.BindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
        Me.C1TrueDBGrid1 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.C1StatusBar1 = New C1.Win.C1Ribbon.C1StatusBar()
        Me.RibbonComboBox1 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonButton2 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton3 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton4 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton5 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton6 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton7 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonProgressBar1 = New C1.Win.C1Ribbon.RibbonProgressBar()
        Me.RibbonToggleButton1 = New C1.Win.C1Ribbon.RibbonToggleButton()
        Me.RibbonButton1 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonLabel1 = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonLabel2 = New C1.Win.C1Ribbon.RibbonLabel()
        Me.C1XLBook1 = New C1.C1Excel.C1XLBook()
        Me.C1TrueDBDropdown1 = New C1.Win.C1TrueDBGrid.C1TrueDBDropdown()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TrueDBDropdown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.BindingSource = Me.BindingSource1
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.ToolStripSeparator5, Me.ToolStripButton3, Me.ToolStripButton1, Me.BindingNavigatorSeparator2, Me.ToolStripButton4, Me.ToolStripSeparator6, Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton2, Me.ToolStripDropDownButton3, Me.ToolStripSeparator1, Me.ToolStripButton2, Me.ToolStripSeparator3, Me.DimH, Me.DimW, Me.StartUP_Label})
        Me.BindingNavigator1.Location = New System.Drawing.Point(0, 0)
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigator1.Size = New System.Drawing.Size(1143, 25)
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Image = CType(resources.GetObject("ToolStripButton3.Image"), System.Drawing.Image)
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripButton3.Text = "Print"
        Me.ToolStripButton3.ToolTipText = "Project db system"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(51, 22)
        Me.ToolStripButton1.Text = "&Save"
        '
        'BindingNavigatorSeparator2
        '
        Me.BindingNavigatorSeparator2.Name = "BindingNavigatorSeparator2"
        Me.BindingNavigatorSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem7, Me.ToolStripSeparator2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem8, Me.ToolStripSeparator7, Me.ReplaceDataToolStripMenuItem, Me.ExportSOLVANEXExcelDataToolStripMenuItem, Me.ToolStripSeparator9, Me.ExportDataForWEBToolStripMenuItem, Me.ImportDataFromWEBToolStripMenuItem, Me.PrintWEBDataToolStripMenuItem})
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(134, 22)
        Me.ToolStripButton4.Text = "Site Work progress"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem6.Text = "Export data for site"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem7.Text = "Import data from site"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(212, 6)
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem3.Text = "Clear work progress Data"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(215, 22)
        Me.ToolStripMenuItem8.Text = "Search new cable from site"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(212, 6)
        '
        'ReplaceDataToolStripMenuItem
        '
        Me.ReplaceDataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertCableListNToolStripMenuItem, Me.InsertSystemsDataToolStripMenuItem, Me.InsertMacroAreaToolStripMenuItem, Me.ToolStripSeparator10, Me.InsertPlantUnitToolStripMenuItem, Me.InsertPlantUnitsNameToolStripMenuItem, Me.InsertFloorLevelToolStripMenuItem, Me.ToolStripSeparator12, Me.InsertDataFromSystemDBToolStripMenuItem})
        Me.ReplaceDataToolStripMenuItem.Name = "ReplaceDataToolStripMenuItem"
        Me.ReplaceDataToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ReplaceDataToolStripMenuItem.Text = "Work Progress Info Data"
        '
        'InsertCableListNToolStripMenuItem
        '
        Me.InsertCableListNToolStripMenuItem.Name = "InsertCableListNToolStripMenuItem"
        Me.InsertCableListNToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.InsertCableListNToolStripMenuItem.Text = "Insert Cable List N."
        '
        'InsertSystemsDataToolStripMenuItem
        '
        Me.InsertSystemsDataToolStripMenuItem.Name = "InsertSystemsDataToolStripMenuItem"
        Me.InsertSystemsDataToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.InsertSystemsDataToolStripMenuItem.Text = "Insert Systems"
        '
        'InsertMacroAreaToolStripMenuItem
        '
        Me.InsertMacroAreaToolStripMenuItem.Name = "InsertMacroAreaToolStripMenuItem"
        Me.InsertMacroAreaToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.InsertMacroAreaToolStripMenuItem.Text = "Insert Macro Area"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(214, 6)
        '
        'InsertPlantUnitToolStripMenuItem
        '
        Me.InsertPlantUnitToolStripMenuItem.Name = "InsertPlantUnitToolStripMenuItem"
        Me.InsertPlantUnitToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.InsertPlantUnitToolStripMenuItem.Text = "Insert Plant Unit"
        '
        'InsertPlantUnitsNameToolStripMenuItem
        '
        Me.InsertPlantUnitsNameToolStripMenuItem.Name = "InsertPlantUnitsNameToolStripMenuItem"
        Me.InsertPlantUnitsNameToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.InsertPlantUnitsNameToolStripMenuItem.Text = "Insert P.U. Name"
        '
        'InsertFloorLevelToolStripMenuItem
        '
        Me.InsertFloorLevelToolStripMenuItem.Name = "InsertFloorLevelToolStripMenuItem"
        Me.InsertFloorLevelToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.InsertFloorLevelToolStripMenuItem.Text = "Insert Floor Level"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(214, 6)
        '
        'InsertDataFromSystemDBToolStripMenuItem
        '
        Me.InsertDataFromSystemDBToolStripMenuItem.Name = "InsertDataFromSystemDBToolStripMenuItem"
        Me.InsertDataFromSystemDBToolStripMenuItem.Size = New System.Drawing.Size(217, 22)
        Me.InsertDataFromSystemDBToolStripMenuItem.Text = "Insert data from System DB"
        '
        'ExportSOLVANEXExcelDataToolStripMenuItem
        '
        Me.ExportSOLVANEXExcelDataToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SOLVANEXFormatToolStripMenuItem})
        Me.ExportSOLVANEXExcelDataToolStripMenuItem.Name = "ExportSOLVANEXExcelDataToolStripMenuItem"
        Me.ExportSOLVANEXExcelDataToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ExportSOLVANEXExcelDataToolStripMenuItem.Text = "Export Excel Data"
        '
        'SOLVANEXFormatToolStripMenuItem
        '
        Me.SOLVANEXFormatToolStripMenuItem.Name = "SOLVANEXFormatToolStripMenuItem"
        Me.SOLVANEXFormatToolStripMenuItem.Size = New System.Drawing.Size(224, 22)
        Me.SOLVANEXFormatToolStripMenuItem.Text = "SOLVANEX Excel Table of Cable"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(212, 6)
        '
        'ExportDataForWEBToolStripMenuItem
        '
        Me.ExportDataForWEBToolStripMenuItem.Name = "ExportDataForWEBToolStripMenuItem"
        Me.ExportDataForWEBToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ExportDataForWEBToolStripMenuItem.Text = "Export Data for WEB"
        '
        'ImportDataFromWEBToolStripMenuItem
        '
        Me.ImportDataFromWEBToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MYSQLTextFormatOutputToolStripMenuItem})
        Me.ImportDataFromWEBToolStripMenuItem.Name = "ImportDataFromWEBToolStripMenuItem"
        Me.ImportDataFromWEBToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.ImportDataFromWEBToolStripMenuItem.Text = "Import Data from WEB"
        '
        'MYSQLTextFormatOutputToolStripMenuItem
        '
        Me.MYSQLTextFormatOutputToolStripMenuItem.Name = "MYSQLTextFormatOutputToolStripMenuItem"
        Me.MYSQLTextFormatOutputToolStripMenuItem.Size = New System.Drawing.Size(223, 22)
        Me.MYSQLTextFormatOutputToolStripMenuItem.Text = "MYSQL TEXT Format output"
        '
        'PrintWEBDataToolStripMenuItem
        '
        Me.PrintWEBDataToolStripMenuItem.Name = "PrintWEBDataToolStripMenuItem"
        Me.PrintWEBDataToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.PrintWEBDataToolStripMenuItem.Text = "Print WEB Data"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewAllToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToolStripSeparator8, Me.ReplaceSpecificCHARcurrcolToolStripMenuItem, Me.ToolStripSeparator11, Me.InsertPlantUnitReferenceToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(64, 22)
        Me.ToolStripDropDownButton1.Text = "Tools"
        '
        'ViewAllToolStripMenuItem
        '
        Me.ViewAllToolStripMenuItem.Image = CType(resources.GetObject("ViewAllToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ViewAllToolStripMenuItem.Name = "ViewAllToolStripMenuItem"
        Me.ViewAllToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.ViewAllToolStripMenuItem.Text = "View All"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = CType(resources.GetObject("ToolStripMenuItem1.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(269, 22)
        Me.ToolStripMenuItem1.Text = "Column Filter"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(266, 6)
        '
        'ReplaceSpecificCHARcurrcolToolStripMenuItem
        '
        Me.ReplaceSpecificCHARcurrcolToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReplaceSpecificCHARcurrcolToolStripMenuItem1})
        Me.ReplaceSpecificCHARcurrcolToolStripMenuItem.Name = "ReplaceSpecificCHARcurrcolToolStripMenuItem"
        Me.ReplaceSpecificCHARcurrcolToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.ReplaceSpecificCHARcurrcolToolStripMenuItem.Text = "Replace Data"
        '
        'ReplaceSpecificCHARcurrcolToolStripMenuItem1
        '
        Me.ReplaceSpecificCHARcurrcolToolStripMenuItem1.Name = "ReplaceSpecificCHARcurrcolToolStripMenuItem1"
        Me.ReplaceSpecificCHARcurrcolToolStripMenuItem1.Size = New System.Drawing.Size(247, 22)
        Me.ReplaceSpecificCHARcurrcolToolStripMenuItem1.Text = "Replace specific CHAR (curr.col.)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(266, 6)
        '
        'InsertPlantUnitReferenceToolStripMenuItem
        '
        Me.InsertPlantUnitReferenceToolStripMenuItem.Name = "InsertPlantUnitReferenceToolStripMenuItem"
        Me.InsertPlantUnitReferenceToolStripMenuItem.Size = New System.Drawing.Size(269, 22)
        Me.InsertPlantUnitReferenceToolStripMenuItem.Text = "Insert Plant Unit reference (all cables)"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem2, Me.ToolStripSeparator4, Me.ToolStripMenuItem5})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(69, 22)
        Me.ToolStripDropDownButton2.Text = "Export"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = CType(resources.GetObject("ToolStripMenuItem4.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(157, 22)
        Me.ToolStripMenuItem4.Text = "Export to PDF"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = CType(resources.GetObject("ToolStripMenuItem2.Image"), System.Drawing.Image)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(157, 22)
        Me.ToolStripMenuItem2.Text = "Export to EXCEL"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(154, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(157, 22)
        Me.ToolStripMenuItem5.Text = "Export to ..."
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
        'DimH
        '
        Me.DimH.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DimH.Name = "DimH"
        Me.DimH.Size = New System.Drawing.Size(38, 22)
        Me.DimH.Text = "DimH"
        '
        'DimW
        '
        Me.DimW.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DimW.Name = "DimW"
        Me.DimW.Size = New System.Drawing.Size(40, 22)
        Me.DimW.Text = "DimW"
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
        'C1TrueDBGrid1
        '
        Me.C1TrueDBGrid1.AllowColMove = False
        Me.C1TrueDBGrid1.AlternatingRows = True
        Me.C1TrueDBGrid1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.C1TrueDBGrid1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.C1TrueDBGrid1.CaptionHeight = 20
        Me.C1TrueDBGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TrueDBGrid1.FilterBar = True
        Me.C1TrueDBGrid1.GroupByCaption = "Drag a column header here to group by that column"
        Me.C1TrueDBGrid1.Images.Add(CType(resources.GetObject("C1TrueDBGrid1.Images"), System.Drawing.Image))
        Me.C1TrueDBGrid1.Location = New System.Drawing.Point(0, 25)
        Me.C1TrueDBGrid1.MarqueeStyle = C1.Win.C1TrueDBGrid.MarqueeEnum.HighlightRowRaiseCell
        Me.C1TrueDBGrid1.MultiSelect = C1.Win.C1TrueDBGrid.MultiSelectEnum.None
        Me.C1TrueDBGrid1.Name = "C1TrueDBGrid1"
        Me.C1TrueDBGrid1.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.C1TrueDBGrid1.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.C1TrueDBGrid1.PreviewInfo.ZoomFactor = 75.0R
        Me.C1TrueDBGrid1.PrintInfo.PageSettings = CType(resources.GetObject("C1TrueDBGrid1.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.C1TrueDBGrid1.PropBag = resources.GetString("C1TrueDBGrid1.PropBag")
        Me.C1TrueDBGrid1.RowHeight = 20
        Me.C1TrueDBGrid1.Size = New System.Drawing.Size(1143, 393)
        Me.C1TrueDBGrid1.TabIndex = 0
        Me.C1TrueDBGrid1.UseCompatibleTextRendering = False
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.AutoSizeElement = C1.Framework.AutoSizeElement.Width
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonComboBox1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonProgressBar1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonToggleButton1)
        Me.C1StatusBar1.Location = New System.Drawing.Point(0, 418)
        Me.C1StatusBar1.Name = "C1StatusBar1"
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonButton1)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonLabel1)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonLabel2)
        Me.C1StatusBar1.Size = New System.Drawing.Size(1143, 22)
        '
        'RibbonComboBox1
        '
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton2)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton3)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton4)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton5)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton6)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton7)
        Me.RibbonComboBox1.Label = "Sort Table:"
        Me.RibbonComboBox1.Name = "RibbonComboBox1"
        '
        'RibbonButton2
        '
        Me.RibbonButton2.Name = "RibbonButton2"
        Me.RibbonButton2.Text = "Cable,From,To"
        '
        'RibbonButton3
        '
        Me.RibbonButton3.Name = "RibbonButton3"
        Me.RibbonButton3.Text = "From,To,Cable"
        '
        'RibbonButton4
        '
        Me.RibbonButton4.Name = "RibbonButton4"
        Me.RibbonButton4.Text = "To,From,Cable"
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
        'RibbonProgressBar1
        '
        Me.RibbonProgressBar1.Name = "RibbonProgressBar1"
        Me.RibbonProgressBar1.Step = 1
        Me.RibbonProgressBar1.Width = 75
        '
        'RibbonToggleButton1
        '
        Me.RibbonToggleButton1.Name = "RibbonToggleButton1"
        Me.RibbonToggleButton1.Text = "Marker"
        '
        'RibbonButton1
        '
        Me.RibbonButton1.Name = "RibbonButton1"
        Me.RibbonButton1.Text = "Button"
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
        'C1TrueDBDropdown1
        '
        Me.C1TrueDBDropdown1.AllowColMove = True
        Me.C1TrueDBDropdown1.AllowColSelect = True
        Me.C1TrueDBDropdown1.AllowRowSizing = C1.Win.C1TrueDBGrid.RowSizingEnum.AllRows
        Me.C1TrueDBDropdown1.AlternatingRows = False
        Me.C1TrueDBDropdown1.CaptionStyle = Style1
        Me.C1TrueDBDropdown1.ColumnCaptionHeight = 17
        Me.C1TrueDBDropdown1.ColumnFooterHeight = 17
        Me.C1TrueDBDropdown1.EvenRowStyle = Style2
        Me.C1TrueDBDropdown1.FetchRowStyles = False
        Me.C1TrueDBDropdown1.FooterStyle = Style3
        Me.C1TrueDBDropdown1.HeadingStyle = Style4
        Me.C1TrueDBDropdown1.HighLightRowStyle = Style5
        Me.C1TrueDBDropdown1.Location = New System.Drawing.Point(24, 129)
        Me.C1TrueDBDropdown1.Name = "C1TrueDBDropdown1"
        Me.C1TrueDBDropdown1.OddRowStyle = Style6
        Me.C1TrueDBDropdown1.PropBag = resources.GetString("C1TrueDBDropdown1.PropBag")
        Me.C1TrueDBDropdown1.RecordSelectorStyle = Style7
        Me.C1TrueDBDropdown1.RowDivider.Color = System.Drawing.Color.DarkGray
        Me.C1TrueDBDropdown1.RowDivider.Style = C1.Win.C1TrueDBGrid.LineStyleEnum.[Single]
        Me.C1TrueDBDropdown1.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.C1TrueDBDropdown1.ScrollTips = False
        Me.C1TrueDBDropdown1.Size = New System.Drawing.Size(188, 150)
        Me.C1TrueDBDropdown1.Style = Style8
        Me.C1TrueDBDropdown1.TabIndex = 3
        Me.C1TrueDBDropdown1.TabStop = False
        Me.C1TrueDBDropdown1.UseCompatibleTextRendering = False
        Me.C1TrueDBDropdown1.Visible = False
        '
        'PRJ_Work_PROGRESSevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1143, 440)
        Me.Controls.Add(Me.C1TrueDBDropdown1)
        Me.Controls.Add(Me.C1TrueDBGrid1)
        Me.Controls.Add(Me.C1StatusBar1)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "PRJ_Work_PROGRESSevo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Work Progress - Cables"
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TrueDBDropdown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
