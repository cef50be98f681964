Imports Microsoft.VisualBasic

Module _Jobs
    Dim RESTClient As RESTClient = New RESTClient
    Dim ticks As Integer = 0


End Module
