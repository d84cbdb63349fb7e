<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Supplies a message box closer, the shown main form and fresh trace files under \tmp\ts.
''' </summary>
Module Helpers
    ' Closes each message box the code under test shows, so that its call returns.
    Function CloseBoxes() As Timer
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ' ToList copies the open forms first, because closing one changes
                               ' the collection being looped over.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not TypeOf f Is frmMain Then f.Close()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    Function ShownMain() As frmMain
        Dim f = TroubleShooting.My.MyProject.Forms.frmMain
        f.Show()
        Return f
    End Function

    Function WriteFile(pName As String) As String
        System.IO.Directory.CreateDirectory("\tmp\ts")
        Dim ffn = "\tmp\ts\" & pName
        ' Ticks makes the content new on each run, so a stale remote copy cannot match.
        System.IO.File.WriteAllText(ffn, "trace " & Now.Ticks)
        Return ffn
    End Function
End Module
