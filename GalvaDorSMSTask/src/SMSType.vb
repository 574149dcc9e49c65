' Holds the message types a gateway offers, as a DataTable named Types with the columns Value,
' Name, Length and Sender. Gateway classes fill it through Add and consumers read it through Get.
Imports System.Data

Public Class SMSType
    Private dtTypes As DataTable
    Public Sub New()
        Dim cValue, cName, cLength, cSender As DataColumn

        dtTypes = New DataTable("Types")
        cValue = New DataColumn("Value", System.Type.GetType("System.String"))
        cName = New DataColumn("Name", System.Type.GetType("System.String"))
        ' Length is an Int16 column, so the Integer passed to Add must lie within -32768 to 32767.
        ' The largest length used, 1560, fits.
        cLength = New DataColumn("Length", System.Type.GetType("System.Int16"))
        cSender = New DataColumn("Sender", System.Type.GetType("System.Boolean"))

        dtTypes.Columns.Add(cValue)
        dtTypes.Columns.Add(cName)
        dtTypes.Columns.Add(cLength)
        dtTypes.Columns.Add(cSender)

    End Sub
    Public Sub Add(ByVal Value As String, ByVal Name As String, ByVal Length As Integer, Optional ByVal Sender As Boolean = False)
        Dim dr As DataRow
        dr = dtTypes.NewRow
        dr("Value") = Value
        dr("Name") = Name
        dr("Length") = Length
        dr("Sender") = Sender
        dtTypes.Rows.Add(dr)
    End Sub
    ''' <summary>
    ''' Returns the same table instance rather than a copy, so rows added later also appear in a
    ''' table already handed out.
    ''' </summary>
    Public Function [Get]() As DataTable
        [Get] = dtTypes
    End Function
End Class
