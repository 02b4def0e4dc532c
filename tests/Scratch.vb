Public Class Scratch
    <Fact>
    Public Sub Explore()
        Ui.Run(Sub()
                   Ui.Start()
                   Dim f = Ui.F()
                   f.MenuItem22.PerformClick()
                   f.map_showc.PerformClick()
                   f.map_showr.PerformClick()
                   f.taby.SelectedIndex = 1
                   Application.DoEvents()
                   apb_image.Save("/tmp/map1.png")
                   f.ztree.PerformClick()
                   Application.DoEvents()
                   apb_image.Save("/tmp/map2.png")
                   Console.WriteLine("zoom=" & zoom_rate & " view=" & view_x & "," & view_y & " apb=" & f.apb.Width & "x" & f.apb.Height & " status=" & String.Join("//", Ui.shown))
                   Threading.Thread.Sleep(1500)
                   Application.DoEvents()
                   Dim p = New Diagnostics.Process()
                   Diagnostics.Process.Start("import", "-window root /tmp/screen.png").WaitForExit()
               End Sub)
    End Sub
End Class
