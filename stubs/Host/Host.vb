' Stand-in for SSIS, which can't run here: does the designer's and the runtime's part for one task
' and no more. It makes the TaskHost around a new SMSTask, sets each Name=Value on it (as dtexec's
' /SET does), opens the editor through SMSTaskUI unless given --run, and runs the task, printing
' each FireError and the result.
' Usage: Host [--run] [Name=Value ...]
Imports System.Windows.Forms
Imports Microsoft.SqlServer.Dts.Runtime
Imports Microsoft.SqlServer.Dts.Runtime.Design
Imports GalvaDor.SMSTask

Module Host

    Private Class Designer
        Implements IServiceProvider, IDtsConnectionService, IDTSComponentEvents

        Public Function GetService(ByVal serviceType As Type) As Object Implements IServiceProvider.GetService
            If serviceType Is GetType(IDtsConnectionService) Then Return Me
            Return Nothing
        End Function

        Public Function GetConnections() As Connections Implements IDtsConnectionService.GetConnections
            Return New Connections
        End Function

        Public Sub FireError(ByVal errorCode As Integer, ByVal subComponent As String, ByVal description As String, ByVal helpFile As String, ByVal helpContext As Integer) Implements IDTSComponentEvents.FireError
            Console.WriteLine("Error: " & subComponent & ": " & description)
        End Sub
    End Class

    Function Main(ByVal args() As String) As Integer
        Dim attribute = CType(System.Attribute.GetCustomAttribute(GetType(SMSTask), GetType(DtsTaskAttribute)), DtsTaskAttribute)
        Dim taskHost As New TaskHost With {.InnerObject = New SMSTask, .Name = attribute.DisplayName}
        For Each arg In args.Where(Function(a) a.Contains("="))
            Dim pair = arg.Split({"="c}, 2)
            taskHost.Properties(pair(0)).SetValue(taskHost, pair(1))
        Next

        Dim designer As New Designer
        If Not args.Contains("--run") Then
            Dim ui As New SMSTaskUI
            ui.Initialize(taskHost, designer)
            If CType(ui.GetView(), Form).ShowDialog() <> DialogResult.OK Then Return 0
        End If

        Dim task = CType(taskHost.InnerObject, Task)
        task.InitializeTask(New Connections, New VariableDispenser, Nothing, Nothing, New EventInfos, New LogEntryInfos, New ObjectReferenceTracker)
        Dim result = task.Validate(New Connections, New VariableDispenser, designer, Nothing)
        If result = DTSExecResult.Success Then
            result = task.Execute(New Connections, New VariableDispenser, designer, Nothing, Nothing)
        End If
        Console.WriteLine(result.ToString())
        Return If(result = DTSExecResult.Success, 0, 1)
    End Function

End Module
