Partial Class MDIParent1
    Inherits System.Windows.Forms.Form

    Friend WithEvents RibbonButton51 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonCheckBox3 As C1.Win.C1Ribbon.RibbonCheckBox
    Friend WithEvents RibbonButton52 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonCheckBox6 As C1.Win.C1Ribbon.RibbonCheckBox
    Friend WithEvents RibbonSeparator6 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents RibbonButton54 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator12 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents RibbonButton18 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonGroup11 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents RibbonButton4 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton3 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton53 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton21 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton19 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton20 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator13 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents RibbonCheckBox9 As C1.Win.C1Ribbon.RibbonCheckBox
    Friend WithEvents RibbonComboBox3 As C1.Win.C1Ribbon.RibbonComboBox
    Friend WithEvents RibbonButton88 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator14 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents RibbonButton89 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator15 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents RibbonButton90 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton91 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton92 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonGroup23 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents RibbonButton93 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton94 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonSeparator16 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents RibbonSeparator17 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents RibbonButton22 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton95 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton96 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonBottomToolBar1 As C1.Win.C1Ribbon.RibbonBottomToolBar
    Friend WithEvents RibbonTopToolBar1 As C1.Win.C1Ribbon.RibbonTopToolBar
    Friend WithEvents RibbonButton97 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton98 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton47 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonButton48 As C1.Win.C1Ribbon.RibbonButton
    Friend WithEvents RibbonGroup25 As C1.Win.C1Ribbon.RibbonGroup
    Friend WithEvents RibbonButton49 As C1.Win.C1Ribbon.RibbonButton
End Class
