' Stand-in for the ObjectListView library (namespace BrightIdeasSoftware), which no package
' registry here serves. It holds only the members that frmMain calls: each model object becomes
' one row whose cells show the properties that the columns' AspectName names.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace BrightIdeasSoftware

    Public Delegate Function ImageGetterDelegate(rowObject As Object) As Object
    Public Delegate Sub RowFormatterDelegate(olvItem As OLVListItem)

    Public Class ObjectListView
        Inherits ListView
        Implements ISupportInitialize

        Public ReadOnly Property AllColumns As New List(Of OLVColumn)
        Public Property RowFormatter As RowFormatterDelegate

        Public Sub SetObjects(collection As IEnumerable)
            Items.Clear()
            For Each modelObject As Object In collection
                AddObject(modelObject)
            Next
        End Sub

        Public Sub AddObject(modelObject As Object)
            Dim row As New OLVListItem(modelObject)
            For i As Integer = 0 To Columns.Count - 1
                Dim text As String = DirectCast(Columns(i), OLVColumn).GetAspectText(modelObject)
                If i = 0 Then row.Text = text Else row.SubItems.Add(text)
            Next
            ' The first column's ImageGetter gives the row's image key in SmallImageList.
            Dim getter As ImageGetterDelegate = DirectCast(Columns(0), OLVColumn).ImageGetter
            If getter IsNot Nothing Then row.ImageKey = CStr(getter.Invoke(modelObject))
            If RowFormatter IsNot Nothing Then RowFormatter.Invoke(row)
            Items.Add(row)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class OLVColumn
        Inherits ColumnHeader

        Public Property AspectName As String
        Public Property CellPadding As Rectangle?
        Public Property MaximumWidth As Integer
        Public Property MinimumWidth As Integer
        Public Property FillsFreeSpace As Boolean
        Public Property ImageGetter As ImageGetterDelegate

        ' An AspectName that names no property of the object gives an empty cell.
        Friend Function GetAspectText(modelObject As Object) As String
            Dim aspect As Reflection.PropertyInfo = modelObject.GetType().GetProperty(AspectName)
            Return If(aspect Is Nothing, "", Convert.ToString(aspect.GetValue(modelObject, Nothing)))
        End Function
    End Class

    Public Class OLVListItem
        Inherits ListViewItem

        Public Sub New(modelObject As Object)
            Me.RowObject = modelObject
        End Sub

        Public Property RowObject As Object
    End Class
End Namespace
