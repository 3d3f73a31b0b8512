' A property page for an AtomComponent that edits its first linked data value: either a constant
' typed by the user, or a column of the canvas's external data table, plus a prefix and suffix.
' ReInitializePropertyPageValues copies the stored values into the controls, and
' ApplyPropertyPageValues writes them back through applyAtomComponentHelper. The two radio buttons
' switch between these modes. Datasheet mode fills the column list and grid from the linked table
' once. Each time the form is shown, firstRun makes the value tab focus and select the constant
' text.
Option Strict On
Option Explicit On 

Partial Public Class frmPropertyComponent

    Protected tableIDs() As String
    ''' <summary>
    ''' Copied into the constant box's AcceptsReturn whenever the value tab is selected, so Enter
    ''' adds a new line only while this is True.
    ''' </summary>
    Protected allowHardReturnsInStandardValue As Boolean
    ''' <summary>
    ''' Set True each time the form becomes visible and cleared the first time the value tab takes
    ''' focus, so the select-all happens once per showing.
    ''' </summary>
    Private firstRun As Boolean

    ''' <summary>
    ''' Only slot 1 of LinkedDataValues is read or written. The prefix and suffix are always saved.
    ''' In datasheet mode with no column chosen (SelectedIndex -1), the value type and value are
    ''' left unchanged. Example: choosing the third column stores column index 2 and the text of row
    ''' 0, column 2.
    ''' </summary>
    Public Sub applyAtomComponentHelper(ByVal d As AtomComponent)

        d.LinkedDataValues(1).mAppendPrefix = txPrefix.Text
        d.LinkedDataValues(1).mAppendSuffix = txSuffix.Text

        If rbConstant.Checked = True Then
            d.LinkedDataValues(1).valueType = linkedValueTypes.standard
            d.LinkedDataValues(1).mStandardValue = tx_SV_StandardValue.Text
        Else
            If Me.cmboColList.SelectedIndex >= 0 Then
                d.LinkedDataValues(1).valueType = linkedValueTypes.linked
                ' Column indexes in the combo and the grid match because both come from
                ' linkedDataTable.Columns in the same order. Row 0 is read, so the first data
                ' row's cell becomes the stored value; an empty (null) cell stores "".
                d.LinkedDataValues(1).mStandardValue = Convert.ToString(DataGrid1.Item(0, cmboColList.SelectedIndex))
                d.LinkedDataValues(1).mLinkedValueColumn = cmboColList.SelectedIndex
                d.LinkedDataValues(1).mtableKey = "1"
            End If
        End If

    End Sub

    Private Sub cmboTableName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' disabled 
    End Sub

    Private Sub cmboValueType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmboColList.SelectedIndexChanged
    End Sub

    Private Sub DataGrid1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles DataGrid1.MouseUp

        Dim myDataGridHitTest As System.Windows.Forms.DataGrid.HitTestInfo = DataGrid1.HitTest(e.X, e.Y)


        Select Case myDataGridHitTest.Type

            Case DataGrid.HitTestType.Cell

            Case DataGrid.HitTestType.ColumnHeader

        End Select
    End Sub

    Private Sub frmPropertyComponent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Sizes the form so its right edge sits 10 pixels past the Apply button.
        Me.Width = Me.butApply.Left + Me.butApply.Width + 10
        Me.tpValue.Focus()
    End Sub

    Private Sub frmPropertyComponent_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible = True Then
            Me.firstRun = True
            Me.TabControl1.SelectedTab = Me.tpValue
            ' Called directly because assigning the tab that is already selected raises no
            ' SelectedIndexChanged, and the focus logic must still run.
            TabControl1_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Runs at most once per form: if the column list already holds items it returns at once. It
    ''' reports an error and leaves the list empty when there is no external data or linked table,
    ''' when the table has no rows, or when it has no columns.
    ''' </summary>
    Private Sub populateDataGrid()

        If 0 < Me.cmboColList.Items.Count Then
            Exit Sub
        End If
        If Me.myAtomBase.getCanvas.externalData Is Nothing OrElse Me.myAtomBase.getCanvas.externalData.linkedDataTable Is Nothing Then
            MsgBox("#1021:No DataSource defined for this document.(enter menu Data |...)", MsgBoxStyle.OKOnly, "Error")
            Exit Sub
        End If
        If Me.myAtomBase.getCanvas.externalData.linkedDataTable.Rows.Count > 0 Then
            ' continue
        Else
            MsgBox("#1021:No DataSource defined for this document.(enter menu Data |...)", MsgBoxStyle.OKOnly, "Error")
            Exit Sub
        End If


        Dim BarcodeData As DataTable
        Me.cmboColList.Items.Clear()

        BarcodeData = New DataTable("tmp")
        Dim Counter As Integer
        ' Add the columns to the DataTable and the column list
        For Counter = 0 To Me.myAtomBase.getCanvas.externalData.linkedDataTable.Columns.Count - 1
            BarcodeData.Columns.Add(Me.myAtomBase.getCanvas.externalData.linkedDataTable.Columns.Item(Counter).ColumnName)
            Me.cmboColList.Items.Add(Me.myAtomBase.getCanvas.externalData.linkedDataTable.Columns.Item(Counter).ColumnName)
        Next
        If Me.cmboColList.Items.Count > 0 Then
            ' Preselects the first column, so the list never stays at -1 after a successful fill.
            Me.cmboColList.SelectedIndex = 0
        Else
            MsgBox("#1021:No DataSource defined for this document.(enter Tools |...)", MsgBoxStyle.OKOnly, "Error")
            Exit Sub
        End If


        ' The grid shows the live linked table itself, so row 0 here is the row that
        ' applyAtomComponentHelper reads.
        Me.DataGrid1.DataSource = Me.myAtomBase.getCanvas.externalData.linkedDataTable
        BarcodeData.Dispose()
        BarcodeData = Nothing

    End Sub

    ''' <summary>
    ''' Fills the controls from slot 1 of the component's linked values. The parent pages are
    ''' reloaded first only when ParentPagesToo is True.
    ''' </summary>
    Public Overrides Sub ReInitializePropertyPageValues(ByVal ParentPagesToo As Boolean)
        ' do default for other tabs?
        If ParentPagesToo Then
            MyBase.ReInitializePropertyPageValues(ParentPagesToo)
        End If
        Dim d As AtomComponent

        d = CType(myAtomBase, AtomComponent)

        tx_SV_StandardValue.Text = d.LinkedDataValues(1).mStandardValue

        txPrefix.Text = d.LinkedDataValues(1).mAppendPrefix
        txSuffix.Text = d.LinkedDataValues(1).mAppendSuffix

        ' Setting Checked raises CheckedChanged only when the value changes, so the matching
        ' handler is called directly to sync the enabled and visible controls. Any type other than
        ' standard shows datasheet mode, with the item's own column; an incremented value has none,
        ' so Apply leaves it as it is.
        If d.LinkedDataValues(1).valueType = linkedValueTypes.standard Then
            rbDatabase.Checked = False
            rbConstant.Checked = True
            updateConstantChecking(Nothing, Nothing)
        Else
            rbDatabase.Checked = True
            rbConstant.Checked = False
            updateDatabaseChecking(Nothing, Nothing)
            ' Guarded because the column list stays empty when populateDataGrid found no usable
            ' data source.
            If cmboColList.Items.Count > 0 Then cmboColList.SelectedIndex = If(d.LinkedDataValues(1).valueType = linkedValueTypes.linked, d.LinkedDataValues(1).mLinkedValueColumn, -1)
        End If
        Me.TabControl1.SelectedTab = Me.tpValue
    End Sub

    ''' <summary>
    ''' Returns the FriendlyName of the entry at index 1 of the owner label's external data set, or
    ''' "" when that set holds no linked data.
    ''' </summary>
    Private Function GetSelectedTable() As String
        Dim d As AtomComponent
        d = CType(myAtomBase, AtomComponent)

        If d.OwnerLabelComponent.externalDataSet.AllLinkedData.Count > 0 Then
            Return d.OwnerLabelComponent.externalDataSet(1).FriendlyName
        Else
            Return ""
        End If
    End Function

    ''' <summary>
    ''' Acts only on the check, not the uncheck, and clears the other button, so the two stay
    ''' mutually exclusive. It locks the column list and hides the linked-value preview.
    ''' </summary>
    Private Sub updateConstantChecking(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbConstant.CheckedChanged
        If rbConstant.Checked = True Then
            rbDatabase.Checked = False
            cmboColList.Text = ""
            cmboColList.Enabled = False
            tx_SV_StandardValue.Enabled = True
            Me.LinkedValue.Visible = False
        End If
    End Sub

    Private Sub updateDatabaseChecking(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbDatabase.CheckedChanged
        If rbDatabase.Checked = True Then
            rbConstant.Checked = False
            cmboColList.Text = ""
            cmboColList.Enabled = True
            tx_SV_StandardValue.Enabled = False
            ' May show an error and leave the list empty, in which case the preview below stays
            ' hidden.
            populateDataGrid()
            If Me.cmboColList.Items.Count > 0 Then
                Me.LinkedValue.Visible = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' The first time the value page shows after the window opens, its constant is ready to be
    ''' typed over.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If Me.TabControl1.SelectedTab Is Me.tpValue Then
            tx_SV_StandardValue.AcceptsReturn = allowHardReturnsInStandardValue
            If firstRun Then
                firstRun = False
                tx_SV_StandardValue.Focus()
                tx_SV_StandardValue.SelectAll()
            End If
        End If
    End Sub

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The base page's values are applied before the component-specific linked value is written.
    ''' </summary>
    Public Overrides Sub ApplyPropertyPageValues()
        MyBase.ApplyPropertyPageValues()
        applyAtomComponentHelper(CType(myAtomBase, AtomComponent))
    End Sub

End Class
