' Stand-in for OdeToCode.Utility.Evaluator, an outside library that no package source serves.
' It evaluates an arithmetic expression through System.Data.DataTable.Compute.
Namespace OdeToCode.Utility
    Public NotInheritable Class Evaluator
        Private Sub New()
        End Sub

        Public Shared Function EvalToDouble(ByVal expression As String) As Double
            Using table As New System.Data.DataTable()
                Return Convert.ToDouble(table.Compute(expression, ""), System.Globalization.CultureInfo.InvariantCulture)
            End Using
        End Function
    End Class
End Namespace
