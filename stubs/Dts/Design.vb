' Stand-in for SSIS's designer types (Microsoft.SqlServer.Dts.Runtime.Design): only what the editor
' and the host program call.
Imports System.Windows.Forms

Namespace Microsoft.SqlServer.Dts.Runtime.Design

    Public Interface IDtsTaskUI
        Sub Initialize(ByVal taskHost As TaskHost, ByVal serviceProvider As IServiceProvider)
        Function GetView() As ContainerControl
        Sub [New](ByVal parentWindow As IWin32Window)
        Sub Delete(ByVal parentWindow As IWin32Window)
    End Interface

    Public Interface IDtsConnectionService
        Function GetConnections() As Connections
    End Interface

End Namespace
