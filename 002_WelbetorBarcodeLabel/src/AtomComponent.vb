Partial Public Class AtomComponent
    Inherits AtomBase

    Private Shared everWarnedAboutUnsupportedFeature As Boolean = False
    ''' <summary>
    ''' Holds one LinkedDataValue for each value the component shows. In this code, entries are only
    ''' ever added, by the constructor, setValuesRequired and setSerializeNode, and never removed.
    ''' </summary>
    Private mLinkedDataValue As New Collection
    Private Const mNodeName = "LinkedSubComponent"
    Dim propertyWindow_AtomBase As frmPropertyComponent

    Public Sub New()
        InitializeComponent()
        ' The Collection is 1-based. This first entry makes index 1 always valid, which
        ' LinkedDataValues relies on for its default and clamped index.
        mLinkedDataValue.Add(New LinkedDataValue(Me))
    End Sub

    ''' <summary>
    ''' Only the low end of the index is clamped. An index above LinkedDataValuesCount goes straight
    ''' to Collection.Item, which throws.
    ''' </summary>
    Friend Function LinkedDataValues(Optional ByVal LinkedDataValue_Index As Integer = 1) As LinkedDataValue
        ' Any index below 1 reads the first entry instead of failing.
        If (LinkedDataValue_Index < 1) Then
            Return DirectCast(mLinkedDataValue.Item(1), LinkedDataValue)
        Else
            Return DirectCast(mLinkedDataValue.Item(LinkedDataValue_Index), LinkedDataValue)
        End If
    End Function

    ''' <summary>
    ''' Adds entries on top of whatever the collection already holds, so the count it produces
    ''' assumes that only the constructor's entry exists. On a fresh component, 3 runs the loop for
    ''' 2 and 3 and leaves a count of 3.
    ''' </summary>
    Public Sub setValuesRequired(ByVal ValuesRequried As Integer)
        Dim counter As Integer

        ' Zero or a negative count shows the message and leaves the collection as it is.
        If (ValuesRequried < 1) Then
            MsgBox("#1015: The value is out of bounds", MsgBoxStyle.Exclamation, "Error")
            Exit Sub
        End If

        ' One value is already created by the constructor.
        If (ValuesRequried = 1) Then
            Exit Sub
        End If

        For counter = 2 To ValuesRequried
            mLinkedDataValue.Add(New LinkedDataValue(Me))
        Next

    End Sub

    ''' <summary>
    ''' Never below 1, because the constructor always adds the first entry.
    ''' </summary>
    Friend ReadOnly Property LinkedDataValuesCount() As Integer
        Get
            Return mLinkedDataValue.Count
        End Get
    End Property

    Overrides ReadOnly Property NodeName() As String
        Get
            Return mNodeName
        End Get
    End Property

    ''' <summary>
    ''' Index goes through LinkedDataValues, so 0 or a negative index reads the first value. The
    ''' getter picks the text by valueType, then wraps it in that entry's prefix and suffix.
    ''' </summary>
    Property Value(Optional ByVal Index As Integer = 1) As String
        Get
            Dim tStr As String
            Dim theLinkedDataValue As LinkedDataValue
            Dim theDataRowVersion As DataRowVersion

            theLinkedDataValue = LinkedDataValues(Index)

            Select Case theLinkedDataValue.valueType
                Case linkedValueTypes.standard
                    tStr = theLinkedDataValue.mStandardValue

                Case linkedValueTypes.linked

                    ' With no external data set at all, the outer Else switches this value to
                    ' standard for good and returns the fixed text without the prefix or suffix.
                    If Not getCanvas.externalDataSet Is Nothing Then
                        ' The early returns in this branch skip the prefix and suffix that the
                        ' final Return adds.
                        If getCanvas.externalData(theLinkedDataValue.mtableKey) Is Nothing Then
                            theLinkedDataValue.valueType = linkedValueTypes.standard
                            tStr = theLinkedDataValue.mStandardValue
                            MsgBox("#1015:No DataSource defined for " & TypeName(Me) & CStr(componentID), MsgBoxStyle.Critical, "Error")
                            Return tStr
                        End If
                        ' A missing table is treated as an error only when the source is not
                        ' updating. While it is updating, control falls through to the "updating"
                        ' placeholder.
                        If getCanvas.externalData(theLinkedDataValue.mtableKey).linkedDataTable Is Nothing And getCanvas.externalData(theLinkedDataValue.mtableKey).updating = False Then
                            theLinkedDataValue.valueType = linkedValueTypes.standard
                            tStr = theLinkedDataValue.mStandardValue
                            MsgBox("#1015: No DataSource defined for " & TypeName(Me) & CStr(componentID), MsgBoxStyle.Critical, "Error")
                            Return tStr
                        End If
                        If getCanvas.externalData(theLinkedDataValue.mtableKey).updating = False Then
                            Try
                                Dim theRowNumber As Integer

                                ' Default reads the proposed value of a row that is being edited
                                ' and the current value otherwise.
                                theDataRowVersion = DataRowVersion.Default
                                theRowNumber = getCanvas.currentLabelNumber
                                ' Labels past the end of the table reuse the last row. For
                                ' example, label 12 of a 10-row table reads row 10. Label numbers
                                ' are 1-based, so the row index is theRowNumber - 1.
                                If getCanvas.externalData(theLinkedDataValue.mtableKey).linkedDataTable.Rows.Count < theRowNumber Then theRowNumber = getCanvas.externalData(theLinkedDataValue.mtableKey).linkedDataTable.Rows.Count
                                ' If the table has no rows, theRowNumber is clamped to 0 and
                                ' Rows(-1) throws. The Catch below then falls back to the standard
                                ' value.
                                If getCanvas.externalData(theLinkedDataValue.mtableKey).linkedDataTable.Rows(theRowNumber - 1).IsNull(theLinkedDataValue.mLinkedValueColumn) Then
                                    ' A database null becomes the literal text "NULL" rather than
                                    ' an empty string.
                                    tStr = "NULL"
                                Else
                                    If theLinkedDataValue.mLinkedValueFullCell = False Then
                                        ' Mid counts from 1. It returns what remains of the cell
                                        ' when the length runs past its end.
                                        tStr = (Mid(getCanvas.externalData(theLinkedDataValue.mtableKey).linkedDataTable.Rows(theRowNumber - 1).Item(theLinkedDataValue.mLinkedValueColumn, theDataRowVersion), theLinkedDataValue.mLinkedValueStart, theLinkedDataValue.mLinkedValueLength))
                                    Else
                                        ' The whole cell is converted to text by implicit
                                        ' conversion.
                                        tStr = getCanvas.externalData(theLinkedDataValue.mtableKey).linkedDataTable.Rows(theRowNumber - 1).Item(theLinkedDataValue.mLinkedValueColumn, theDataRowVersion)
                                    End If
                                End If
                            Catch ex As System.Exception
                                ' Switching to standard is permanent for this value. Later reads
                                ' return the fixed text without querying the table or showing this
                                ' message again.
                                theLinkedDataValue.valueType = linkedValueTypes.standard
                                tStr = theLinkedDataValue.mStandardValue
                                MsgBox("#1015:An error occured(" & ex.Message.ToString & ")", MsgBoxStyle.Exclamation, "Error")
                            End Try
                        Else
                            ' This placeholder is returned while the data source is refreshing. It
                            ' is returned even when linkedDataTable is Nothing, because the check
                            ' above only falls back when not updating.
                            tStr = "updating"
                        End If
                    Else
                        theLinkedDataValue.valueType = linkedValueTypes.standard
                        tStr = theLinkedDataValue.mStandardValue
                        MsgBox("#1015:No DataSource defined for " & TypeName(Me) & CStr(componentID), MsgBoxStyle.Critical, "Error")
                        Return tStr
                    End If

                Case linkedValueTypes.incremented
                    Try
                        ' A value that CDec cannot convert throws here and is handled by the
                        ' Catch, like a bad step. The Decimal result is converted to text by
                        ' implicit conversion, which uses the current culture.
                        Dim theFormulaStart As Decimal = CDec(theLinkedDataValue.mFormulaValueStart.Value)
                        Dim theFormulaStep As Decimal = CDec(theLinkedDataValue.mFormulaValueStep.Value)
                        ' The label number is 1-based, so the first label gets the start value.
                        ' For example, start 10 and step 5 give 20 on label 3.
                        tStr = theFormulaStart + theFormulaStep * (getCanvas.currentLabelNumber - 1)
                    Catch ex As Exception
                        ' The value becomes standard for later reads, but this read returns "1"
                        ' rather than mStandardValue.
                        theLinkedDataValue.valueType = linkedValueTypes.standard
                        tStr = "1"
                        MsgBox("#1015:An error occured(" & ex.Message.ToString & ")", MsgBoxStyle.Exclamation, "Error")
                    End Try

                Case Else
                    ' In this case tStr is never assigned, so after the message the result is just
                    ' the prefix followed by the suffix.
                    MsgBox("#1015:Invalid value", MsgBoxStyle.OkOnly, "Error")
            End Select

            ' Prefix and suffix also wrap the "NULL" and "updating" placeholders and the computed
            ' formula result.
            Return (theLinkedDataValue.mAppendPrefix & tStr & theLinkedDataValue.mAppendSuffix)
        End Get
        Set(ByVal Value As String)
            ' A written value becomes the constant (standard) value.
            LinkedDataValues(Index).valueType = linkedValueTypes.standard
            ' Link and formula settings stay stored on the entry but are ignored while its type is
            ' standard. Setting valueType back to linked or incremented uses them again.
            LinkedDataValues(Index).mStandardValue = Value
        End Set
    End Property

    ''' <summary>
    ''' The base node with one LinkedDataValue child for each value.
    ''' </summary>
    Public Overrides Function getSerializeNode(ByVal parentNode As System.Xml.XmlNode, ByVal copying As Boolean) As System.Xml.XmlNode
        ' The children are appended in collection order, and setSerializeNode matches them back to
        ' entries by that position.
        Dim node As System.Xml.XmlNode = MyBase.getSerializeNode(parentNode, copying)
        For Each v As LinkedDataValue In mLinkedDataValue
            Dim el As System.Xml.XmlElement = node.OwnerDocument.CreateElement("LinkedDataValue")
            ' The type is stored as its integer value and cast back to linkedValueTypes on load.
            el.SetAttribute("valueType", CInt(v.valueType).ToString)
            el.SetAttribute("tableKey", v.mtableKey)
            el.SetAttribute("standardValue", v.mStandardValue)
            el.SetAttribute("prefix", v.mAppendPrefix)
            el.SetAttribute("suffix", v.mAppendSuffix)
            el.SetAttribute("column", v.mLinkedValueColumn.ToString)
            el.SetAttribute("start", v.mLinkedValueStart.ToString)
            el.SetAttribute("length", v.mLinkedValueLength.ToString)
            ' Boolean.ToString writes "True" or "False", which CBool reads back in
            ' setSerializeNode.
            el.SetAttribute("fullCell", v.mLinkedValueFullCell.ToString)
            ' The formula numbers are stored as the text returned by precisionNumber.Value and
            ' rebuilt from that text on load.
            el.SetAttribute("formulaStart", v.mFormulaValueStart.Value)
            el.SetAttribute("formulaStep", v.mFormulaValueStep.Value)
            node.AppendChild(el)
        Next
        Return node
    End Function

    Public Overrides WriteOnly Property setSerializeNode() As System.Xml.XmlNode
        Set(ByVal Value As System.Xml.XmlNode)
            ' The base properties are restored before the entries, matching the order in which
            ' getSerializeNode writes them.
            MyBase.setSerializeNode = Value
            Dim i As Integer = 0
            ' The relative XPath selects only direct LinkedDataValue children of the node, in
            ' document order.
            For Each el As System.Xml.XmlNode In Value.SelectNodes("LinkedDataValue")
                i += 1
                ' Children beyond the current count create new entries, and existing entries are
                ' overwritten in place. An entry with no matching child keeps its values. For
                ' example, a component holding 3 entries that loads 2 children keeps its third
                ' entry unchanged.
                If i > mLinkedDataValue.Count Then mLinkedDataValue.Add(New LinkedDataValue(Me))
                With LinkedDataValues(i)
                    ' Each attribute is read with no check, so a child missing any attribute
                    ' throws here. Entries already restored keep their loaded values.
                    .valueType = CType(CInt(el.Attributes("valueType").Value), linkedValueTypes)
                    .mtableKey = el.Attributes("tableKey").Value
                    .mStandardValue = el.Attributes("standardValue").Value
                    .mAppendPrefix = el.Attributes("prefix").Value
                    .mAppendSuffix = el.Attributes("suffix").Value
                    ' Column, start and length must be integer text, or CInt throws.
                    .mLinkedValueColumn = CInt(el.Attributes("column").Value)
                    .mLinkedValueStart = CInt(el.Attributes("start").Value)
                    .mLinkedValueLength = CInt(el.Attributes("length").Value)
                    .mLinkedValueFullCell = CBool(el.Attributes("fullCell").Value)
                    ' The formula numbers are rebuilt as new precisionNumber objects rather than
                    ' updated in place.
                    .mFormulaValueStart = New Global.Welbetor.Windows.Forms.precisionNumber(el.Attributes("formulaStart").Value)
                    .mFormulaValueStep = New Global.Welbetor.Windows.Forms.precisionNumber(el.Attributes("formulaStep").Value)
                End With
            Next
        End Set
    End Property
End Class

