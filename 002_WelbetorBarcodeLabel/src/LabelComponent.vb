Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing


Partial Public Class LabelComponent

    Event LabelNumberChanged()

    Friend WithEvents externalDataSet As LinkedDataSet

  Friend AtomCanvas1 As AtomCanvas ' atomCanvas for the reflection of a bar code label 
  Friend PrintingLayout As PrintOptions ' associated parameter for printting label 

    Sub new (ByVal mDesignSpace As DrawingPanel)
        ' The data set is created first because the AtomCanvas constructor takes it.
        externalDataSet=new linkedDataset
        AtomCanvas1 = New AtomCanvas(me, externalDataSet, mDesignSpace) 'hence no atom canvas exists before this
        PrintingLayout = New PrintOptions(me, Nothing, Nothing) 'hence no canvas exists during this process
    End Sub

    Sub new(ByRef canvas As AtomCanvas)
        externalDataSet=new LinkedDataSet
        AtomCanvas1 = canvas ' is this the simplest it can be?
        PrintingLayout = New PrintOptions(me, Nothing, Nothing) 'hence no atom canvas exists before this
    End Sub

    Sub new(ByRef canvas As AtomCanvas, ByRef PrintingOptions As PrintOptions)
        externalDataSet=new LinkedDataSet
        AtomCanvas1 = canvas
        PrintingLayout = PrintingOptions
    End Sub
    Public WriteOnly Property  Canvas As AtomCanvas
      Set(value As AtomCanvas)
        AtomCanvas1 = Value
      End Set
    End Property

    ''' <summary>
    ''' The items whose values link to the changed table revalidate, and the label redraws.
    ''' </summary>
    Private Sub externalDataSet_LinkedDataChanged(ByVal tableID As String) Handles externalDataSet.LinkedDataChanged
        If AtomCanvas1 Is Nothing Then Exit Sub
        For Each av As AtomView In AtomCanvas1.containedAtomViews()
            If TypeOf av.AtomBase1 Is AtomComponent Then
                Dim c As AtomComponent = CType(av.AtomBase1, AtomComponent)
                For i As Integer = 1 To c.LinkedDataValuesCount
                    If c.LinkedDataValues(i).valueType = linkedValueTypes.linked And c.LinkedDataValues(i).mtableKey = tableID Then
                        c.metaFileValid = False
                        c.validateSettings()
                        Exit For
                    End If
                Next
            End If
        Next
        AtomCanvas1.RefreshAll()
    End Sub

End Class

   ''' <summary>
   ''' Groups stock items under a category name, keyed by LabelName. Adding a second item with the
   ''' same LabelName throws an ArgumentException.
   ''' </summary>
   Public Class LabelCategory
    Dim items As Collection
    Public Name As String
    Public Sub New(ByVal productName As String)
      Name = productName
      items = new Collection
    End Sub
    Public sub add(ByVal s As Stockdefn )
      items.Add(s,s.LabelName)
    End Sub
    Public Sub Dispose()
      'we should call labels' dispose instead.
      for i as integer= items.count to 1 Step -1
        items.remove(i)
      Next
      ' After Dispose, stocks returns Nothing.
      items = Nothing  
    End Sub
    Public ReadOnly Property stocks As Collection
      Get 
        return items
      End Get
    End Property
  End Class
  
