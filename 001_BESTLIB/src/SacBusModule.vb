' Holds one SAC bus entry and converts it to XML and back. save_xml writes a single element named
' from fakeBus, with Type, Name, ZACMaster, AutoVol and HwID children. load_xml rebuilds the
' fields from such an element and does not read Type.
Imports System.Xml

Public Module sac

    Public Structure tSAC
        Public id As String
        Public name As String
        Public slotZac As String
        Public autovol As Boolean
        Public fakeBus As String

#Region "XML"
        Public Sub save_xml(ByRef writer As XmlTextWriter)
            ' Colons are not allowed in XML element names, so a fakeBus of "1:2" is written as
            ' element BUS1_2.
            writer.WriteStartElement("BUS" & Me.fakeBus.Replace(":", "_"))
            writer.WriteStartElement("Type")
            writer.WriteString("SAC")
            writer.WriteEndElement()
            writer.WriteStartElement("Name")
            writer.WriteString(Me.name)
            writer.WriteEndElement()
            writer.WriteStartElement("ZACMaster")
            writer.WriteString(Me.slotZac)
            writer.WriteEndElement()
            writer.WriteStartElement("AutoVol")
            writer.WriteString(CStr(Me.autovol))
            writer.WriteEndElement()
            writer.WriteStartElement("HwID")
            writer.WriteString(Me.id)
            writer.WriteEndElement()
            writer.WriteEndElement()
        End Sub

        Public Sub load_xml(N As XmlNode)
            Me.name = N.Item("Name").InnerText
            Me.slotZac = N.Item("ZACMaster").InnerText
            ' Reverses the save step: BUS1_2 becomes BUS1:2, and Substring(3) drops BUS to leave
            ' 1:2.
            Me.fakeBus = N.Name.Replace("_", ":").Substring(3)
            ' save_xml wrote CStr(True), which is "True", so any other text loads as False.
            Me.autovol = CBool(N.Item("AutoVol").InnerText = "True")
            ' HwID may be absent, and then id keeps the value it already had.
            If N.Item("HwID") IsNot Nothing Then
                Me.id = N.Item("HwID").InnerText
            End If
        End Sub
#End Region
    End Structure
End Module
