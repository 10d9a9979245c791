' Builds a selection dialog. The constructor turns an id-to-name dictionary into a tree by
' splitting names on colons into root, group and leaf nodes, and each leaf's Tag holds its id. The
' add and remove buttons copy the selected leaf into the list view and into clsLogInterf, keeping
' the two in step. The caller reads clsLogInterf after the form closes.
Imports TalriZo

Public Class frmK1LoggerMMIDlg
    Implements iSetLanguage

    ''' <summary>
    ''' Holds the chosen entries keyed by id, with at most one per id because the add handler checks
    ''' the key before adding.
    ''' </summary>
    Public clsLogInterf As New Dictionary( Of Integer, String )

    Public Sub New(ByRef strLst As Dictionary(Of Integer, String))

     
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        trViwInput.Select() 'Switch focus

        Dim str1 As String
        Dim str2 As String
        Dim tmpNode As TreeNode
        'Separate Elements due to groups
        For Each item In strLst
            ' A name without a colon becomes a root leaf, e.g. "Speed" with key 5 gives a root
            ' node "Speed" tagged 5.
            If Not item.Value.Contains(":") Then
                'Single node
                tmpNode = New TreeNode(item.Value)
                tmpNode.Tag = item.Key
                Me.trViwInput.Nodes.Add(tmpNode)
            Else
                Dim tmpList() As String
                tmpList = item.Value.Split(Convert.ToChar(":"))
                str1 = item.Value.Substring(1, item.Value.IndexOf(":") - 1)
                str2 = item.Value.Substring(item.Value.IndexOf(":") + 1, item.Value.Length - item.Value.IndexOf(":") - 1)
                ' The leaf shows only the last segment, e.g. "Motor:Axis:Pos" gives leaf "Pos"
                ' under root "Motor" and group "Axis".
                Dim newNode As New TreeNode(tmpList(tmpList.Length - 1))
                newNode.Tag = item.Key
                addparentnode(tmpList, newNode)
            End If

        Next

    End Sub
    ''' <summary>
    ''' Places newNode under a root named by str(0), creating that root when no root text contains
    ''' str(0). The match is a substring test, so an existing root "Motor2" also matches "Motor".
    ''' </summary>
    Private Sub addparentnode(ByRef str() As String, ByRef newNode As TreeNode)
        Dim bContLvL1 As Boolean = False
        Dim bContLvL2 As Boolean = False

        For Each item As TreeNode In Me.trViwInput.Nodes
            If item.Text.Contains(str(0)) Then
                bContLvL1 = True
            End If
            If item.Text.Contains(str(1)) Then
                bContLvL2 = True
            End If
        Next

        If bContLvL1 Then
            Dim tmpNodes As TreeNodeCollection

            tmpNodes = Me.trViwInput.Nodes(0).Nodes
            For Each item In tmpNodes
                If CType(item, TreeNode).Text.Contains(str(1)) Then
                End If
            Next
        End If

        If Not bContLvL1 Then
            Me.trViwInput.Nodes.Add(New TreeNode(str(0)))
        End If

        If str.Length > 1 Then
            For Each item As TreeNode In Me.trViwInput.Nodes
                If item.Text.Contains(str(0)) Then
                    Dim grpNode As TreeNode = Nothing
                    For Each child As TreeNode In item.Nodes
                        ' A group is recognised by exact text and an empty Tag, so a leaf with the
                        ' same name is never reused as a group.
                        If child.Text = str(1) AndAlso IsNothing(child.Tag) Then
                            grpNode = child
                        End If
                    Next
                    ' With two segments the leaf goes straight under the root. With more, only
                    ' str(1) becomes a group, so "A:B:C:D" ends as A > B > D.
                    If str.Length = 2 Then
                        grpNode = item
                    ElseIf grpNode Is Nothing Then
                        grpNode = New TreeNode(str(1))
                        item.Nodes.Add(grpNode)
                    End If
                    ' If several roots match, the leaf is added only under the first, since a node
                    ' can belong to one tree at a time.
                    If newNode.TreeView Is Nothing Then
                        grpNode.Nodes.Add(newNode)
                    End If
                End If
            Next

        End If

    End Sub

    Private Sub frmK1LoggerMMIDlg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btnAddElement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddElement.Click
        Dim found As Boolean = False
        ' Roots and groups built from name parts have no Tag, so only leaves pass this check.
        If Not IsNothing(Me.trViwInput.SelectedNode) AndAlso Not IsNothing(Me.trViwInput.SelectedNode.Tag) Then
            For Each item In clsLogInterf
                If item.Key = CType(Me.trViwInput.SelectedNode.Tag, Integer) Then 'compare int
                    found = True
                End If
            Next
            If Not found Then
                Dim litm As New ListViewItem
                litm.Text = Me.trViwInput.SelectedNode.Text
                litm.Tag = CType(Me.trViwInput.SelectedNode.Tag, Integer)
                Me.lvfinElements.Items.Add(litm)
                    
                If Not clsLogInterf.ContainsKey( CType( Me.trViwInput.SelectedNode.Tag, Integer ) ) Then
                    clsLogInterf.Add( CType( Me.trViwInput.SelectedNode.Tag, Integer ), Me.trViwInput.SelectedNode.Text )
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' OK and Exit both just close the form, so changes to clsLogInterf are kept either way.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click, btnExit.Click
        Me.Close()

    End Sub

    Private Sub btnRemElement_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemElement.Click
        For Each itm In Me.lvfinElements.SelectedItems
            ' The Tag was set from the tree node's integer key when the item was added.
            Dim itmInt As Integer = CType(CType(itm, ListViewItem).Tag, Integer)
            If clsLogInterf.ContainsKey(itmInt) Then
                clsLogInterf.Remove(itmInt)
            End If
            Me.lvfinElements.Items.Remove(CType(itm, ListViewItem))
        Next
    End Sub

    Private Sub trViwInput_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles trViwInput.Click

    End Sub

    Public Sub SetLanguage(Optional lang As clsDLLMLSupport.eLanguage = 0) Implements iSetLanguage.SetLanguage
        ' Zero means no language was given, so the main current language is used.
        If lang = 0 Then lang = Trans.CurrentLanguageMain
        Trans.SetLanguage(Me, {}, lang)
    End Sub

End Class
