' The module's shared state is one for all tests, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class OLEvalTests

    <Fact>
    Sub Command1AllowsEvaluationAndCloses()
        AllowEvaluation = False
        Dim eval As New OLEval
        eval.Show()
        Assert.StartsWith("This is an evaluation version of the software." & vbNewLine & vbNewLine & "You may send a limited number", eval.Text1.Text)
        eval.Command1.PerformClick()
        Assert.True(AllowEvaluation)
        Assert.True(eval.IsDisposed)
    End Sub

    <Fact>
    Sub Command2ClosesAndLeavesAllowEvaluation()
        AllowEvaluation = False
        Dim eval As New OLEval
        eval.Show()
        eval.Command2.PerformClick()
        Assert.False(AllowEvaluation)
        Assert.True(eval.IsDisposed)
    End Sub

End Class
