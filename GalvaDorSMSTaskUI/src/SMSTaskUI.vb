' Supplies the SSIS designer's editor for the SMS task. Initialize must run first: it stores the
' task host and the package connections from the designer's connection service. GetView later
' passes both to a new SMSTaskForm.
Imports Microsoft.SqlServer.Dts.Runtime
Imports Microsoft.SqlServer.Dts.Runtime.Design

Public Class SMSTaskUI
    Implements IDtsTaskUI

    Private m_taskHost As TaskHost
    Private m_connections As Connections

    Public Sub Initialize(ByVal th As TaskHost, ByVal serviceProvider As System.IServiceProvider) Implements Microsoft.SqlServer.Dts.Runtime.Design.IDtsTaskUI.Initialize
        ' If the provider offers no IDtsConnectionService, the cast yields Nothing and the next
        ' line throws.
        Dim connService As IDtsConnectionService = CType(serviceProvider.GetService(GetType(IDtsConnectionService)), IDtsConnectionService)
        m_connections = connService.GetConnections
        m_taskHost = th
    End Sub

    ''' <summary>
    ''' Left empty, so deleting the task runs no extra step.
    ''' </summary>
    Public Sub Delete(ByVal parentWindows As System.Windows.Forms.IWin32Window) Implements Microsoft.SqlServer.Dts.Runtime.Design.IDtsTaskUI.Delete

    End Sub

    Public Function GetView() As System.Windows.Forms.ContainerControl Implements Microsoft.SqlServer.Dts.Runtime.Design.IDtsTaskUI.GetView
        ' Each call builds a new form; before Initialize both fields are Nothing.
        Return New SMSTaskForm(m_taskHost, m_connections)
    End Function

    ''' <summary>
    ''' Left empty, so adding a new task sets no defaults here.
    ''' </summary>
    Public Sub [New](ByVal parentWindow As System.Windows.Forms.IWin32Window) Implements Microsoft.SqlServer.Dts.Runtime.Design.IDtsTaskUI.[New]

    End Sub
End Class
