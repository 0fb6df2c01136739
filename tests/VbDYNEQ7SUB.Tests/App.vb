' Test helper for 002: starts the program as its application framework does
' (My Project/ApplicationEvents.vb), on the test thread, without the splash screen.
'   Dim f As Form1 = App.Start(Ui.Answer(DialogResult.OK))
' runs the start (DYN_PATH = the test's bin folder, also made current; SystemVer; the version
' check) and shows Form1's default instance, the one sppckmnu.vb and the dialogs reach as Form1.
' The steps answer the windows that Form1_Load opens (the evaluation-mode message), as in Ui.Run;
' Ui.Messages holds their texts. A Form1 left open by an earlier test on this thread is disposed
' first. Modal windows of later calls: Ui.Run(Sub() ..., Ui.Answer(...)) (../Shared/Ui.vb).
' The program keeps its state in shared modules and windows, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Module App
    Public ReadOnly Stubs As String = StubsDir()

    Private Function StubsDir(<System.Runtime.CompilerServices.CallerFilePath> Optional ByVal src As String = "") As String
        Return Path.GetFullPath(Path.Combine(Path.GetDirectoryName(src), "..", "..", "stubs"))
    End Function

    Public Function Start(ByVal ParamArray steps() As Func(Of Boolean)) As Form1
        Vb_DYNEQ7_SUB.My.MyProject.Forms.Form1 = Nothing
        Vb_DYNEQ7_SUB.My.MyApplication.Set_SysPath()
        Assert.True(Vb_DYNEQ7_SUB.My.MyApplication.VerCheck(), "the version check ended the program")
        Dim f As Form1 = Vb_DYNEQ7_SUB.My.MyProject.Forms.Form1
        Ui.Run(Sub()
                   f.Show()
                   Application.DoEvents()
               End Sub, steps)
        Return f
    End Function
End Module
