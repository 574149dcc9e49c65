' Stand-in for SSIS (Microsoft.SqlServer.Dts.Runtime), which can't run here: only the types and
' members that the task, its editor and the host program call.
Namespace Microsoft.SqlServer.Dts.Runtime

    ''' <summary>
    ''' This stub has only Success and Failure, whereas SSIS's DTSExecResult also has Completion and
    ''' Canceled.
    ''' </summary>
    Public Enum DTSExecResult
        Success
        Failure
    End Enum

    Public Enum DTSProductLevel
        None
    End Enum

    <AttributeUsage(AttributeTargets.Class)>
    Public NotInheritable Class DtsTaskAttribute
        Inherits Attribute
        Public DisplayName As String
        Public Description As String
        Public IconResource As String
        Public UITypeName As String
        Public TaskContact As String
        Public RequiredProductLevel As DTSProductLevel
        Public TaskType As String
    End Class

    Public Class Connections
    End Class

    Public Class VariableDispenser
    End Class

    Public Class EventInfos
    End Class

    Public Class LogEntryInfos
    End Class

    Public Class ObjectReferenceTracker
    End Class

    Public Interface IDTSInfoEvents
    End Interface

    Public Interface IDTSLogging
    End Interface

    Public Interface IDTSComponentEvents
        Sub FireError(ByVal errorCode As Integer, ByVal subComponent As String, ByVal description As String, ByVal helpFile As String, ByVal helpContext As Integer)
    End Interface

    Public MustInherit Class Task
        Public Overridable Sub InitializeTask(ByVal connections As Connections, ByVal variableDispenser As VariableDispenser, ByVal events As IDTSInfoEvents, ByVal log As IDTSLogging, ByVal eventInfos As EventInfos, ByVal logEntryInfos As LogEntryInfos, ByVal refTracker As ObjectReferenceTracker)
        End Sub

        Public Overridable Function Validate(ByVal connections As Connections, ByVal variableDispenser As VariableDispenser, ByVal componentEvents As IDTSComponentEvents, ByVal log As IDTSLogging) As DTSExecResult
            Return DTSExecResult.Success
        End Function

        Public Overridable Function Execute(ByVal connections As Connections, ByVal variableDispenser As VariableDispenser, ByVal componentEvents As IDTSComponentEvents, ByVal log As IDTSLogging, ByVal transaction As Object) As DTSExecResult
            Return DTSExecResult.Success
        End Function
    End Class

    Public Class TaskHost
        Public Property InnerObject As Object
        Public Property Name As String

        Public ReadOnly Property Properties As DtsProperties
            Get
                Return New DtsProperties
            End Get
        End Property
    End Class

    Public Class DtsProperties
        Default Public ReadOnly Property Item(ByVal name As String) As DtsProperty
            Get
                Return New DtsProperty(name)
            End Get
        End Property
    End Class

    ''' <summary>
    ''' As in SSIS, a name reaches the task host's own property where it has one, else the inner
    ''' task's; values are converted as Visual Basic converts them.
    ''' </summary>
    Public Class DtsProperty
        Private ReadOnly propertyName As String

        Friend Sub New(ByVal name As String)
            propertyName = name
        End Sub

        Private Function Owner(ByVal host As TaskHost) As Object
            ' Only Name, InnerObject and Properties count as the host's own here, so any other
            ' name goes to the inner task, whereas a real SSIS TaskHost has many more properties
            ' of its own, such as Description.
            If GetType(TaskHost).GetProperty(propertyName) IsNot Nothing Then Return host
            Return host.InnerObject
        End Function

        Public Function GetValue(ByVal host As Object) As Object
            Return CallByName(Owner(host), propertyName, CallType.Get)
        End Function

        Public Sub SetValue(ByVal host As Object, ByVal value As Object)
            CallByName(Owner(host), propertyName, CallType.Let, value)
        End Sub
    End Class

End Namespace
