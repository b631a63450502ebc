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
            If collection Is Nothing Then Return
            For Each modelObject As Object In collection
                AddObject(modelObject)
            Next
        End Sub

        Public Sub AddObject(modelObject As Object)
            Dim row As New OLVListItem(modelObject)
            For i As Integer = 0 To Columns.Count - 1
                Dim column As OLVColumn = TryCast(Columns(i), OLVColumn)
                Dim text As String = If(column Is Nothing, "", column.GetAspectText(modelObject))
                If i = 0 Then row.Text = text Else row.SubItems.Add(text)
            Next
            Dim first As OLVColumn = If(Columns.Count > 0, TryCast(Columns(0), OLVColumn), Nothing)
            If first IsNot Nothing AndAlso first.ImageGetter IsNot Nothing Then
                row.ImageKey = CStr(first.ImageGetter.Invoke(modelObject))
            End If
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
        Public Property MaximumWidth As Integer = -1
        Public Property MinimumWidth As Integer = -1
        Public Property FillsFreeSpace As Boolean
        Public Property ImageGetter As ImageGetterDelegate

        ' An AspectName that names no property of the object gives an empty cell.
        Friend Function GetAspectText(modelObject As Object) As String
            If modelObject Is Nothing OrElse String.IsNullOrEmpty(AspectName) Then Return ""
            Dim prop = modelObject.GetType().GetProperty(AspectName)
            If prop Is Nothing Then Return ""
            Return Convert.ToString(prop.GetValue(modelObject, Nothing))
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
