Imports System
Imports System.Data

''' <summary>
''' Holds a table of extra request parameters with Name, Optional and Value columns. Each Add
''' overload appends exactly one row, and Get returns that same table object, not a copy.
''' </summary>
Public Class AdditionalParameter
    Private dtAddParam As DataTable

    Public Sub New()
        dtAddParam = New DataTable("Additionalarameters")

        Dim dcName As DataColumn = New DataColumn("Name", System.Type.GetType("System.String"))
        Dim dcOptional As DataColumn = New DataColumn("Optional", System.Type.GetType("System.Boolean"))
        ' The ReadOnly flag only blocks changes once a row is in the table, so the Add overloads
        ' can still set Optional on a detached row before Rows.Add.
        dcOptional.ReadOnly = True
        Dim dcValue As DataColumn = New DataColumn("Value", System.Type.GetType("System.String"))

        dtAddParam.Columns.Add(dcName)
        dtAddParam.Columns.Add(dcOptional)
        dtAddParam.Columns.Add(dcValue)
    End Sub

    ''' <summary>
    ''' The one-argument form marks the parameter as optional and gives it an empty Value, so every
    ''' row has a Value even before a caller fills it.
    ''' </summary>
    Public Sub Add(ByVal Name As String)
        Dim drRow As DataRow = dtAddParam.NewRow

        drRow.Item("Name") = Name
        drRow.Item("Optional") = True
        drRow.Item("Value") = ""

        dtAddParam.Rows.Add(drRow)
    End Sub

    Public Sub Add(ByVal Name As String, ByVal [Optional] As Boolean)
        Dim drRow As DataRow = dtAddParam.NewRow

        drRow.Item("Name") = Name
        drRow.Item("Optional") = [Optional]
        drRow.Item("Value") = ""

        dtAddParam.Rows.Add(drRow)
    End Sub

    Public Sub Add(ByVal Name As String, ByVal [Optional] As Boolean, ByVal Value As String)
        Dim drRow As DataRow = dtAddParam.NewRow

        drRow.Item("Name") = Name
        drRow.Item("Optional") = [Optional]
        drRow.Item("Value") = Value

        dtAddParam.Rows.Add(drRow)
    End Sub

    ''' <summary>
    ''' Rows added later through Add show up in a table a caller already holds.
    ''' </summary>
    Public Function [Get]() As DataTable
        Return dtAddParam
    End Function
End Class
