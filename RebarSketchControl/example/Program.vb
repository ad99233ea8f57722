Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports RebarSketchControl.Controls

''' <summary>
''' Opens a window with one RebarViewportControl showing a scene JSON file: the file named on the
''' command line, else sample-scene.json beside the program. Right-drag orbits, middle-drag pans
''' and the wheel zooms.
''' </summary>
Module Program
    <STAThread>
    Sub Main(args As String())
        Application.EnableVisualStyles()
        Dim path As String = If(args.Length > 0, args(0), IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "sample-scene.json"))

        Dim viewport As New RebarViewportControl() With {.Dock = DockStyle.Fill}
        viewport.LoadJson(File.ReadAllText(path))

        Dim frm As New Form() With {
            .Text = "RebarSketchControl - " & IO.Path.GetFileName(path) & "  (right-drag: orbit, middle-drag: pan, wheel: zoom)",
            .ClientSize = New Size(1100, 750)
        }
        frm.Controls.Add(viewport)
        AddHandler frm.Shown, Sub() viewport.ZoomToFit()
        Application.Run(frm)
    End Sub
End Module
