Namespace App.Workflow
Class WorkflowState
    Public FirstText As String
    Public SecondText As String
    Public ThirdText As String
    Public Caption As String
    Public IsReady As Boolean
    Public Note As String
    Public Prefix As String
End Class
End Namespace
