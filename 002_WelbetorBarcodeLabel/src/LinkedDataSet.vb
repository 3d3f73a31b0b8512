''' <summary>
''' The external data tables a label links to.
''' </summary>
Public Class LinkedDataSet
    Private mLinkedData As New Collection
    Private Const mNodeName As String = "LinkedDataSet"

    ''' <summary>
    ''' Raised by broadcastChanges when the rows of a table change; the label redraws the items
    ''' linked to it.
    ''' </summary>
    Public Event LinkedDataChanged(ByVal tableID As String)

    Public Sub New()
    End Sub

    ''' <summary>
    ''' 1-based; an index out of range gives Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal index As Integer) As LinkedData
        Get
            If index < 1 Or index > mLinkedData.Count Then Return Nothing
            Return CType(mLinkedData.Item(index), LinkedData)
        End Get
    End Property

    ''' <summary>
    ''' The LinkedData whose LinkedDataID is linkedDataID, or Nothing.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal linkedDataID As String) As LinkedData
        Get
            For Each d As LinkedData In mLinkedData
                If d.LinkedDataID = linkedDataID Then Return d
            Next
            Return Nothing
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

    ''' <summary>
    ''' Appends this set's node, with a node for each LinkedData, to parentNode.
    ''' </summary>
    Public Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode) As System.Xml.XmlNode
        Dim node As System.Xml.XmlNode = parentNode.AppendChild(parentNode.OwnerDocument.CreateElement(mNodeName))
        For Each d As LinkedData In mLinkedData
            d.getSerializeNode(node)
        Next
        Return node
    End Function

    ''' <summary>
    ''' Adds the LinkedData saved in node; a LinkedDataSet node adds each of its children.
    ''' </summary>
    Public Sub addFromBluePrint(ByVal node As System.Xml.XmlNode)
        If node.LocalName = mNodeName Then
            For Each child As System.Xml.XmlNode In node.ChildNodes
                addFromBluePrint(child)
            Next
            Exit Sub
        End If
        Dim d As New LinkedData(Me)
        mLinkedData.Add(d)
        d.setSerializeNode = node
    End Sub

    Public Sub broadcastChanges(ByVal tableID As String)
        RaiseEvent LinkedDataChanged(tableID)
    End Sub
End Class
