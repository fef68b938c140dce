Namespace cc
    Friend NotInheritable Class InterestCalculator
        Public Shared Function EvaluateScript(ByVal scriptName As String, ByVal weight As Double, ByVal area As String, ByVal kind As String) As Double
            For Each item As Application2.AppState.Script In Application2.AppState.Scripts
                If item.Name = scriptName Then Return OdeToCode.Utility.Evaluator.EvalToDouble(item.Content)
            Next
            Return 0
        End Function
    End Class
End Namespace
