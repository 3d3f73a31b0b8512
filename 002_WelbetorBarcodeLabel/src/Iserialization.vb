''' <summary>
''' A part of the label document that is saved to and read from an XML node.
''' </summary>
Public Interface Iserialization
    ReadOnly Property NodeName() As String
    ReadOnly Property Units() As supportedUnits
    WriteOnly Property setSerializeNode() As System.Xml.XmlNode
End Interface
