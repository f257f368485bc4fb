Public Class ShotTmp
    <Fact>
    Public Sub Shot()
        Dim p As Project = GetType(FillingTests).GetMethod("NewProject", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, Nothing)
        Dim f = CType(GetType(FillingTests).GetMethod("OpenTrays", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing, {p}), DalroZo.PRJ_Tabella_PERCORSIevo)
        f.ToolStripButton3.PerformClick()
        WaitFor(Function() False, 1500)
        Process.Start("import", "-window root /tmp/i12_trays.png").WaitForExit()
        Dim r = DalroZo.My.MyProject.Forms.PRJ_Tabella_RIEMPIMENTIevo
        f.Close()
        r.MdiParent = p.Main
        r.Dock = DockStyle.Fill
        r.Show()
        r.ToolStripButton3.PerformClick()
        WaitFor(Function() False, 1500)
        Process.Start("import", "-window root /tmp/i12_fill.png").WaitForExit()
        System.IO.File.WriteAllLines("/tmp/i12_msgs.txt", Messages)
        CloseAll()
    End Sub
End Class
