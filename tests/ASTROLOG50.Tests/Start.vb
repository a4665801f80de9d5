<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The start: the main window as the program opens it, with both menu bars.
Public Class StartTests
    <Fact>
    Public Sub MainWindowShowsBothMenus()
        Dim f As New frmAstrolog()
        f.Show()
        Application.DoEvents()
        Assert.True(f.menuAstrolog1.Visible)
        Assert.True(f.menuAstrolog2.Visible)
        Assert.Contains(f.menuAstrolog1.Items.Cast(Of ToolStripItem)(), Function(i) i.Text = "Horoskop")
        Assert.Contains(f.menuAstrolog2.Items.Cast(Of ToolStripItem)(), Function(i) i.Text = "Spisy")
        f.Close()
    End Sub
End Class
