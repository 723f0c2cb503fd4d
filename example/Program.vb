Imports AxVDProLib5
Imports Brimeto.BELLENO.GalriRo

''' <summary>
''' Does the host's part for both libraries: a window holding a CyteTia that loads the files named on
''' the command line, and an AxVDPro whose OnGetPassword handler answers the drawing component.
''' </summary>
Module Program

    <STAThread>
    Sub Main(ByVal args() As String)
        Dim oForm As New Form With {.Text = "GalriRo example", .Width = 640, .Height = 480}
        Dim ctl As New CyteTia With {.Dock = DockStyle.Fill}
        oForm.Controls.Add(ctl)

        For Each sFile As String In args
            ctl.addLayerFromFile(sFile)
        Next
        Dim sLayers(ctl.layerCount - 1) As String
        For i As Integer = 0 To ctl.layerCount - 1
            sLayers(i) = ctl.getLayerName(i)
            Console.WriteLine("Layer " & i & ": " & sLayers(i))
        Next
        Console.WriteLine("Entities in the full extent, all layers: " & ctl.getNumEntities(ctl.getFullExtents, sLayers))

        Dim vd As New AxVDPro
        AddHandler vd.OnGetPassword, Sub(sender, e) e.password = "example-password"
        Dim sDrawing As String = "sample.vdf"
        Dim sPassword As String = ""
        Dim iCancel As Short = 0
        CType(vd.GetOcx, VDProLib5.VDPro).Fire(Sub(sink) sink.GetPassword(sDrawing, sPassword, iCancel))
        Console.WriteLine("Password returned for " & sDrawing & ": " & sPassword)

        Application.Run(oForm)
    End Sub

End Module
