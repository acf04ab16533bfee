' Wraps a tree of ware catalogs inside a DevExpress button-edit control so a user can pick one
' category and the host form can read or set it by id. FillTreeArea builds the tree from the
' business layer's full catalog list under a root keyed "0". The CatalogID setter selects the
' matching node. Selecting a node updates the stored id and the displayed text, then raises
' CatalogIDChange. Loading and the "刷新" button both rebuild the tree and then reapply the stored
' id.
Imports MELSALIN.BLL
Imports MELSALIN.Common
Public Class WareTypeComboBox
#Region "属性"
    Public Event CatalogIDChange(ByVal OldCatalogID As String, ByVal NewCatalogID As String)
    Public ReadOnly Property CataLogName() As String
        Get
            Return Me.HYCombox.Text
        End Get
    End Property
    ''' <summary>
    ''' Starts empty; Load reapplies it only when a value was assigned before the control loaded.
    ''' </summary>
    Private _CatalogID As String = ""
    Public Property CatalogID() As String
        Get
            Return _CatalogID
        End Get
        Set(ByVal Value As String)
            _CatalogID = Value
            ' Find matches node keys, which are catalog ids, across all levels. If nothing
            ' matches, the value is still stored and the text stays as it was. Assigning
            ' SelectedNode can raise AfterSelect, which in turn raises CatalogIDChange.
            Dim nds() As TreeNode = TreeWareCatalog.Nodes.Find(StringPlus.Cstr(Value), True)
            If nds.Length > 0 Then
                TreeWareCatalog.SelectedNode = nds(0)
                HYCombox.Text = nds(0).Text.Trim
            End If

        End Set
    End Property
#End Region
    Public Sub RefreshTree()
        FillTreeArea()
        ' The rebuild clears all nodes and with them the selection, so the stored id is set again
        ' to reselect it.
        CatalogID = _CatalogID

    End Sub

    Private Sub WareTypeComboBox_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skips data loading in the designer.
        If Me.DesignMode = True Then Exit Sub
        FillTreeArea()
        If _CatalogID <> "" Then CatalogID = _CatalogID
    End Sub
    Private Sub FillTreeArea()

        Dim bll As New MELSALIN.BLL.WareCatalog
        TreeWareCatalog.Nodes.Clear()
        Dim dvdept As DataView = bll.GetAllList.Tables(0).DefaultView
        ' Rows whose ParentID is 0 hang under this root.
        TreeWareCatalog.Nodes.Add("0", "所有类别", 0, 0)
        dvdept.Sort = "ParentID,ShowOrder"
        Dim nd As TreeNode
        Dim ndss() As TreeNode
        For Each drv As DataRowView In dvdept
            ' A row is attached only if its parent node already exists at its turn in the sorted
            ' view; otherwise it is skipped.
            ndss = TreeWareCatalog.Nodes.Find(StringPlus.Cstr(drv("ParentID")), True)
            If ndss.Length > 0 Then
                nd = ndss(0).Nodes.Add(StringPlus.Cstr(drv("CatalogID")), StringPlus.Cstr(drv("CatalogName")), 1, 2)
            End If
        Next
        TreeWareCatalog.Nodes(0).ExpandAll()
    End Sub

    Private Sub TreeWareCatalog_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeWareCatalog.AfterSelect

        ' Kept so the event can report both the old and the new id.
        Dim o As String = _CatalogID
        _CatalogID = e.Node.Name.Trim
        HYCombox.Text = e.Node.Text.Trim
        RaiseEvent CatalogIDChange(o, _CatalogID)
    End Sub

    Private Sub HYCombox_ButtonClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraEditors.Controls.ButtonPressedEventArgs) Handles HYCombox.ButtonClick
        ' Only the button whose caption is exactly "刷新" triggers a refresh; other buttons are
        ' ignored here.
        If e.Button.Caption = "刷新" Then
            RefreshTree()
        End If
    End Sub
End Class
