Imports System.IO
Imports NUnit.Framework
Imports TODOchecker

<TestFixture>
Public Class Print_tests

    <Test>
    Public Sub Print_previews_the_grid_on_the_printer()
        Program_run.In_folder(AddressOf Print_preview)
    End Sub

    Private Shared Sub Print_preview()
        ' The image file under My Documents that Print is expected to write for the preview.
        Dim picture As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "todochecker", "imagetmp.png")
        Dim previewed As Boolean = False
        Program_run.Answer("No")
        Program_run.Step(Sub()
                             Click(Main.Tb_todo)
                             Click_node(Node(MSG.MSG47))
                             Click(Main.l_add)
                             Type_into_cell("Buy milk")
                             ' The preview must use PrintDocument1, and the image must exist while
                             ' the preview is open. previewed proves the dialog was reached.
                             Program_run.Answer(Sub(f As PrintPreviewDialog)
                                                    Assert.That(f.Document, [Is].SameAs(Main.PrintDocument1))
                                                    Assert.That(File.Exists(picture))
                                                    previewed = True
                                                    f.Close()
                                                End Sub)
                             Click(Main.Tl_print)
                         End Sub)
        Start()
        Assert.That(previewed)
        ' Once the program has ended, the image file is gone.
        Assert.That(File.Exists(picture), [Is].False)
        Assert.That(Program_run.Messages, [Is].EqualTo({MSG.MSG73}))
    End Sub

End Class
