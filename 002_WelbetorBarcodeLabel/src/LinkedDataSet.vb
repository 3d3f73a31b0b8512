''' <summary>
''' The external data tables a label links to.
''' </summary>
Public Class LinkedDataSet
    Private mLinkedData As New Collection
    Private Const mNodeName As String = "LinkedDataSet"

    Public Sub New()
    End Sub

    Default Public ReadOnly Property Item(ByVal index As Integer) As LinkedData
        Get
            Throw New NotImplementedException("issue 7")
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal linkedDataID As String) As LinkedData
        Get
            Throw New NotImplementedException("issue 7")
        End Get
    End Property

    Public ReadOnly Property AllLinkedData() As Collection
        Get
            Return mLinkedData
        End Get
    End Property

    Public ReadOnly Property NodeName() As String
        Get
            Return mNodeName
        End Get
    End Property

    Public Sub addFromBluePrint(ByVal node As System.Xml.XmlNode)
        Throw New NotImplementedException("issue 7")
    End Sub

    Public Sub broadcastChanges(ByVal tableID As String)
        Throw New NotImplementedException("issue 7")
    End Sub

    Public Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode) As System.Xml.XmlNode
        Throw New NotImplementedException("issue 7")
    End Function
End Class
