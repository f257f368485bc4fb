Partial Class PRJ_Tabella_RIEMPIMENTIevo
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.BindingSource1 = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingSource2 = New System.Windows.Forms.BindingSource(Me.components)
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
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ViewAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CurrentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllCabletrayToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExportCabletrayListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ASCToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReverseListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImportCabletrayListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.UpgradeLevelListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DowngradeLevelListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitWithoutSavingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAndExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DimH = New System.Windows.Forms.ToolStripLabel()
        Me.DimW = New System.Windows.Forms.ToolStripLabel()
        Me.StartUP_Label = New System.Windows.Forms.ToolStripLabel()
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        Me.c1Command1 = New C1.Win.C1Command.C1Command()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.C1TrueDBGrid1 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.C1TrueDBGrid2 = New C1.Win.C1TrueDBGrid.C1TrueDBGrid()
        Me.C1StatusBar1 = New C1.Win.C1Ribbon.C1StatusBar()
        Me.RibbonProgressBar1 = New C1.Win.C1Ribbon.RibbonProgressBar()
        Me.RibbonComboBox1 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonButton2 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton3 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton4 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton5 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton6 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton7 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonComboBox2 = New C1.Win.C1Ribbon.RibbonComboBox()
        Me.RibbonToggleButton1 = New C1.Win.C1Ribbon.RibbonToggleButton()
        Me.RibbonButton1 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonButton8 = New C1.Win.C1Ribbon.RibbonButton()
        Me.RibbonLabel1 = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonLabel2 = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonLabel3 = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonLabel4 = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonLabel5 = New C1.Win.C1Ribbon.RibbonLabel()
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BindingNavigator1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1TrueDBGrid2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.AddNewItem = Nothing
        Me.BindingNavigator1.BindingSource = Me.BindingSource1
        Me.BindingNavigator1.CountItem = Me.BindingNavigatorCountItem
        Me.BindingNavigator1.DeleteItem = Nothing
        Me.BindingNavigator1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, Me.BindingNavigatorSeparator2, Me.ToolStripButton1, Me.ToolStripSeparator1, Me.ToolStripDropDownButton1, Me.ToolStripDropDownButton2, Me.ToolStripSeparator6, Me.ToolStripButton3, Me.ToolStripButton4, Me.ToolStripDropDownButton3, Me.ToolStripSeparator5, Me.ToolStripButton5, Me.DimH, Me.DimW, Me.StartUP_Label})
        Me.BindingNavigator1.MoveFirstItem = Me.BindingNavigatorMoveFirstItem
        Me.BindingNavigator1.MoveLastItem = Me.BindingNavigatorMoveLastItem
        Me.BindingNavigator1.MoveNextItem = Me.BindingNavigatorMoveNextItem
        Me.BindingNavigator1.MovePreviousItem = Me.BindingNavigatorMovePreviousItem
        Me.BindingNavigator1.Name = "BindingNavigator1"
        Me.BindingNavigator1.PositionItem = Me.BindingNavigatorPositionItem
        Me.BindingNavigatorCountItem.Name = "BindingNavigatorCountItem"
        Me.BindingNavigatorCountItem.Text = "of {0}"
        Me.BindingNavigatorMoveFirstItem.Name = "BindingNavigatorMoveFirstItem"
        Me.BindingNavigatorMoveFirstItem.Text = "|<"
        Me.BindingNavigatorMovePreviousItem.Name = "BindingNavigatorMovePreviousItem"
        Me.BindingNavigatorMovePreviousItem.Text = "<"
        Me.BindingNavigatorPositionItem.AutoSize = False
        Me.BindingNavigatorPositionItem.Name = "BindingNavigatorPositionItem"
        Me.BindingNavigatorPositionItem.Size = New System.Drawing.Size(50, 23)
        Me.BindingNavigatorMoveNextItem.Name = "BindingNavigatorMoveNextItem"
        Me.BindingNavigatorMoveNextItem.Text = ">"
        Me.BindingNavigatorMoveLastItem.Name = "BindingNavigatorMoveLastItem"
        Me.BindingNavigatorMoveLastItem.Text = ">|"
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Text = "&Save"
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ViewAllToolStripMenuItem, Me.ToolStripMenuItem1})
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Text = "Tools"
        Me.ViewAllToolStripMenuItem.Name = "ViewAllToolStripMenuItem"
        Me.ViewAllToolStripMenuItem.Text = "View All"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Column Filter"
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem4, Me.ToolStripMenuItem2})
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Text = "Export"
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "Export cable list to ..."
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Export routing to ..."
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Text = "Cabletray list"
        Me.ToolStripButton4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CurrentToolStripMenuItem, Me.AllCabletrayToolStripMenuItem, Me.ToolStripMenuItem3, Me.ToolStripSeparator2, Me.ExportCabletrayListToolStripMenuItem, Me.ImportCabletrayListToolStripMenuItem, Me.ToolStripSeparator4, Me.UpgradeLevelListToolStripMenuItem, Me.DowngradeLevelListToolStripMenuItem})
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Text = "Routing"
        Me.CurrentToolStripMenuItem.Name = "CurrentToolStripMenuItem"
        Me.CurrentToolStripMenuItem.Text = "Delete current cabletray"
        Me.AllCabletrayToolStripMenuItem.Name = "AllCabletrayToolStripMenuItem"
        Me.AllCabletrayToolStripMenuItem.Text = "Delete all cabletray"
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Delete current and following cabletray"
        Me.ExportCabletrayListToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ASCToolStripMenuItem, Me.ReverseListToolStripMenuItem})
        Me.ExportCabletrayListToolStripMenuItem.Name = "ExportCabletrayListToolStripMenuItem"
        Me.ExportCabletrayListToolStripMenuItem.Text = "Export cabletray list"
        Me.ASCToolStripMenuItem.Name = "ASCToolStripMenuItem"
        Me.ASCToolStripMenuItem.Text = "ASC"
        Me.ReverseListToolStripMenuItem.Name = "ReverseListToolStripMenuItem"
        Me.ReverseListToolStripMenuItem.Text = "Reverse list"
        Me.ImportCabletrayListToolStripMenuItem.Name = "ImportCabletrayListToolStripMenuItem"
        Me.ImportCabletrayListToolStripMenuItem.Text = "Import cabletray list"
        Me.UpgradeLevelListToolStripMenuItem.Name = "UpgradeLevelListToolStripMenuItem"
        Me.UpgradeLevelListToolStripMenuItem.Text = "Upgrade level list"
        Me.DowngradeLevelListToolStripMenuItem.Name = "DowngradeLevelListToolStripMenuItem"
        Me.DowngradeLevelListToolStripMenuItem.Text = "Downgrade level list"
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Zoom50, Me.Zoom60, Me.Zoom70, Me.Zoom80, Me.Zoom90, Me.Zoom100, Me.Zoom120, Me.Zoom150, Me.Zoom200})
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Text = "Zoom"
        Me.Zoom50.Name = "Zoom50"
        Me.Zoom50.Text = "50%"
        Me.Zoom60.Name = "Zoom60"
        Me.Zoom60.Text = "60%"
        Me.Zoom70.Name = "Zoom70"
        Me.Zoom70.Text = "70%"
        Me.Zoom80.Name = "Zoom80"
        Me.Zoom80.Text = "80%"
        Me.Zoom90.Name = "Zoom90"
        Me.Zoom90.Text = "90%"
        Me.Zoom100.Checked = True
        Me.Zoom100.Name = "Zoom100"
        Me.Zoom100.Text = "100%"
        Me.Zoom120.Name = "Zoom120"
        Me.Zoom120.Text = "120%"
        Me.Zoom150.Name = "Zoom150"
        Me.Zoom150.Text = "150%"
        Me.Zoom200.Name = "Zoom200"
        Me.Zoom200.Text = "200%"
        Me.ToolStripButton5.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem, Me.ExitWithoutSavingToolStripMenuItem, Me.SaveAndExitToolStripMenuItem, Me.ToolStripSeparator7, Me.ToolStripMenuItem5})
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Text = "&Exit"
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Text = "Exit"
        Me.ExitWithoutSavingToolStripMenuItem.Name = "ExitWithoutSavingToolStripMenuItem"
        Me.ExitWithoutSavingToolStripMenuItem.Text = "Exit without saving"
        Me.SaveAndExitToolStripMenuItem.Name = "SaveAndExitToolStripMenuItem"
        Me.SaveAndExitToolStripMenuItem.Text = "Save and exit"
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "Upload Local Filling to Project db"
        Me.DimH.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DimH.Name = "DimH"
        Me.DimH.Text = "DimH"
        Me.DimW.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.DimW.Name = "DimW"
        Me.DimW.Text = "DimW"
        Me.StartUP_Label.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.StartUP_Label.Name = "StartUP_Label"
        Me.StartUP_Label.Text = "StartUP_Label"
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Commands.Add(Me.c1Command1)
        Me.C1CommandHolder1.Owner = Me
        Me.c1Command1.Name = "c1Command1"
        Me.c1Command1.Text = "&New"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Panel1.Controls.Add(Me.C1TrueDBGrid1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.C1TrueDBGrid2)
        Me.SplitContainer1.Size = New System.Drawing.Size(1144, 684)
        Me.SplitContainer1.SplitterDistance = 686
        '
        'C1TrueDBGrid1
        '
        Me.C1TrueDBGrid1.AllowColMove = False
        Me.C1TrueDBGrid1.AlternatingRows = True
        Me.C1TrueDBGrid1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TrueDBGrid1.FilterBar = True
        Me.C1TrueDBGrid1.Name = "C1TrueDBGrid1"
        Me.C1TrueDBGrid1.RowHeight = 20
        '
        'C1TrueDBGrid2
        '
        Me.C1TrueDBGrid2.AllowColMove = False
        Me.C1TrueDBGrid2.AllowDelete = True
        Me.C1TrueDBGrid2.AlternatingRows = True
        Me.C1TrueDBGrid2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1TrueDBGrid2.Name = "C1TrueDBGrid2"
        Me.C1TrueDBGrid2.RowHeight = 20
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonProgressBar1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonComboBox1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonComboBox2)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonToggleButton1)
        Me.C1StatusBar1.Name = "C1StatusBar1"
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonButton1)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonButton8)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonLabel1)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonLabel2)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonLabel3)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonLabel4)
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonLabel5)
        Me.RibbonProgressBar1.Name = "RibbonProgressBar1"
        Me.RibbonProgressBar1.Width = 75
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton2)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton3)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton4)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton5)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton6)
        Me.RibbonComboBox1.Items.Add(Me.RibbonButton7)
        Me.RibbonComboBox1.Label = "Sort Table:"
        Me.RibbonComboBox1.Name = "RibbonComboBox1"
        Me.RibbonButton2.Name = "RibbonButton2"
        Me.RibbonButton2.Text = "Cable,From,To"
        Me.RibbonButton3.Name = "RibbonButton3"
        Me.RibbonButton3.Text = "From,To,Cable"
        Me.RibbonButton4.Name = "RibbonButton4"
        Me.RibbonButton4.Text = "To,From,Cable"
        Me.RibbonButton5.Name = "RibbonButton5"
        Me.RibbonButton5.Text = "From,Cable,To"
        Me.RibbonButton6.Name = "RibbonButton6"
        Me.RibbonButton6.Text = "To,Cable,From"
        Me.RibbonButton7.Name = "RibbonButton7"
        Me.RibbonButton7.Text = "Reference,Cable"
        Me.RibbonComboBox2.Label = "Cabletray list:"
        Me.RibbonComboBox2.Name = "RibbonComboBox2"
        Me.RibbonComboBox2.TextAreaWidth = 120
        Me.RibbonToggleButton1.Name = "RibbonToggleButton1"
        Me.RibbonToggleButton1.Text = "Marker"
        Me.RibbonButton1.Name = "RibbonButton1"
        Me.RibbonButton1.Text = "Cable"
        Me.RibbonButton1.ToolTip = "Current cable (click to copy)"
        Me.RibbonButton8.Name = "RibbonButton8"
        Me.RibbonButton8.Text = "Cabletray"
        Me.RibbonButton8.ToolTip = "Find the current cabletray in the cabletray list"
        Me.RibbonLabel1.Name = "RibbonLabel1"
        Me.RibbonLabel1.Text = "Row"
        Me.RibbonLabel2.Name = "RibbonLabel2"
        Me.RibbonLabel2.Text = "Col"
        Me.RibbonLabel3.Name = "RibbonLabel3"
        Me.RibbonLabel3.Text = "Iniatial len.:"
        Me.RibbonLabel4.Name = "RibbonLabel4"
        Me.RibbonLabel4.Text = "Final len.:"
        Me.RibbonLabel5.Name = "RibbonLabel5"
        Me.RibbonLabel5.Text = "Totale len.:"
        '
        'PRJ_Tabella_RIEMPIMENTIevo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1144, 731)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.C1StatusBar1)
        Me.Controls.Add(Me.BindingNavigator1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "PRJ_Tabella_RIEMPIMENTIevo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Project - Cable Filling"
        CType(Me.BindingSource1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingSource2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BindingNavigator1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BindingNavigator1.ResumeLayout(False)
        Me.BindingNavigator1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.C1TrueDBGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1TrueDBGrid2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton3 As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1CommandHolder1 As C1.Win.C1Command.C1CommandHolder
    Friend WithEvents c1Command1 As C1.Win.C1Command.C1Command
    Public WithEvents BindingSource2 As System.Windows.Forms.BindingSource
    Private WithEvents BindingSource1 As System.Windows.Forms.BindingSource
    Friend WithEvents C1TrueDBGrid1 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents C1StatusBar1 As C1.Win.C1Ribbon.C1StatusBar
    Friend WithEvents RibbonLabel1 As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents RibbonLabel2 As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents RibbonButton1 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents DimH As System.Windows.Forms.ToolStripLabel
    Friend WithEvents DimW As System.Windows.Forms.ToolStripLabel
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents C1TrueDBGrid2 As C1.Win.C1TrueDBGrid.C1TrueDBGrid
    Friend WithEvents RibbonProgressBar1 As C1.Win.C1Ribbon.RibbonProgressBar
    Friend WithEvents RibbonComboBox1 As C1.Win.C1Ribbon.RibbonComboBox
    Friend WithEvents RibbonButton2 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton3 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton4 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton5 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton6 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton7 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton4 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CurrentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AllCabletrayToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExportCabletrayListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportCabletrayListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UpgradeLevelListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DowngradeLevelListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents RibbonComboBox2 As C1.Win.C1Ribbon.RibbonComboBox
    Friend WithEvents RibbonLabel3 As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents RibbonLabel4 As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents RibbonLabel5 As C1.Win.C1Ribbon.RibbonLabel
End Class
