Imports TalriZo
Imports TalriZo.clsDLLMLSupport

''' <summary>
''' Device catalog panel: every variant of every loaded plug-in, grouped by family. A variant
''' node's Name is the variant key; it is dragged into the topology (ucTopology.TV_DragDrop).
''' </summary>
Public Class ucCatalog
    Implements iSetLanguage

    Public Enum e_CatalogView
        NC = 0
    End Enum

    ''' <summary>
    ''' Fills the tree from DeviceTools.Tools (one entry per variant), one node per family.
    ''' </summary>
    Public Sub ShowCatalog(ByVal View As e_CatalogView)
        TV.Nodes.Clear()
        For Each tool As iDeviceTool.clsDeviceToolInfo In DeviceTools.Tools
            Dim family As String = tool.Family
            If Not TV.Nodes.ContainsKey(family) Then TV.Nodes.Add(family, family)
            With tool.Variants(0)
                Dim node As TreeNode = TV.Nodes(family).Nodes.Add(.key, .Name)
                node.ToolTipText = .Description
            End With
        Next
        TV.ExpandAll()
    End Sub

    Public Sub SetLanguage(Optional lang As eLanguage = eLanguage.default_not_set) Implements iSetLanguage.SetLanguage
        If lang = eLanguage.default_not_set Then lang = Trans.CurrentLanguageMain
        Trans.SetLanguage(Me, {}, lang)
    End Sub

    Private Sub TV_ItemDrag(sender As Object, e As ItemDragEventArgs) Handles TV.ItemDrag
        ' Only variants (nodes below a family) can be dropped into the topology.
        Dim node As TreeNode = CType(e.Item, TreeNode)
        If Not IsNothing(node.Parent) Then TV.DoDragDrop(node, DragDropEffects.Copy)
    End Sub

    Private Sub ucCatalog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        SetLanguage()
    End Sub
End Class
