' Lets the user edit a working copy of a dashboard tree before handing it back for saving. On
' load, the root and its cloned children are copied from SelectedDashboard into mainNode, which
' becomes the TreeView's only root. Rows of hd35ap_s.infonet_server are also read into ds_temp.
' The user adds child nodes, either from the text boxes or from a FormNewDashboard dialog whose
' result comes back through newNameGraph, and removes nodes from the context menu. Save passes
' mainNode and the loaded table to FormStartStopMonitor.Salva_dashboard and closes the form.
Imports MySql.Data

Public Class TreeNodeTest
    ''' <summary>
    ''' Holds only the infonet_server table, because leggoListaDevicesDB clears its tables before
    ''' filling.
    ''' </summary>
    Dim ds_temp As New DataSet
    ''' <summary>
    ''' Root of the edited copy; Bt_save sends this node to Salva_dashboard, not the TreeView
    ''' contents.
    ''' </summary>
    Dim mainNode As New TreeNode
    Private mNewNodeName As String
    Private mNewNodeText As String
    Private mNewNodeTag As String

    ''' <summary>
    ''' Set by VerficaDuplicato and the two recursive searches; FindRecursive and FindRecursiveTag
    ''' only ever set them to True, so VerficaDuplicato resets them first.
    ''' </summary>
    Dim fg_byName As Boolean = False
    Dim fg_byText As Boolean = False
    Dim fg_byTag As Boolean = False
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = "HDServer1"
        ' Button captions come from StringaTesto lookups; the window title is fixed.
        Bt_save.Text = StringaTesto(3793)
        Bt_exit.Text = StringaTesto(3764)

    End Sub

    Private Sub TreeNodeTest_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Copying name, text and tag into a fresh node and cloning each child keeps
        ' SelectedDashboard unchanged while the user edits; edits reach it only through
        ' Salva_dashboard.
        mainNode.Name = SelectedDashboard.Name
        mainNode.Text = SelectedDashboard.Text
        mainNode.Tag = SelectedDashboard.Tag
        ' TreeNode.Clone copies the whole subtree, so grandchildren come along too.
        For Each n As TreeNode In SelectedDashboard.Nodes
            mainNode.Nodes.Add(CType(n.Clone(), TreeNode))
        Next
        treeView_dashboard.Nodes.Add(mainNode)
        leggoListaDevicesDB()
        Label_dashboard.Text = mainNode.Text
        Label_dashboard.Tag = 0
    End Sub

    'REMOVE A NODE and SubNode CLICK
    Private Sub cmnuRemoveNode_Click(sender As Object, e As System.EventArgs) Handles cmnuRemoveNode.Click
        ' Nodes(0) is mainNode, the only root, so this refuses to delete the dashboard itself.
        If treeView_dashboard.Nodes(0).IsSelected Then
            MessageBox.Show(StringaTesto(3895), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim response As DialogResult
        ' The default button is No (Button2), so pressing Enter keeps the node; Remove also drops
        ' all of its descendants.
        response = MessageBox.Show(StringaTesto(3864), "HDServer1", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If response = Windows.Forms.DialogResult.Yes Then
            treeView_dashboard.SelectedNode.Remove()
        End If
    End Sub

    Private Sub treeView1_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles treeView_dashboard.AfterSelect
        ' The boxes are cleared first, so a throw partway through leaves the later boxes empty
        ' instead of showing the previous node's values.
        Try
            txtName.Text = ""
            txtParentName.Text = ""
            txtText.Text = ""
            txtTag.Text = ""

            txtName.Text = treeView_dashboard.SelectedNode.Name.ToString
            txtText.Text = treeView_dashboard.SelectedNode.Text.ToString
            ' A node whose Tag is Nothing throws here, and the Catch then leaves Tag and Parent
            ' blank.
            txtTag.Text = treeView_dashboard.SelectedNode.Tag.ToString
            ' For the root, Parent is Nothing and this line throws; the empty Catch swallows it,
            ' so the parent box stays empty.
            txtParentName.Text = treeView_dashboard.SelectedNode.Parent.Text.ToString
        Catch
        End Try
    End Sub

    Private Sub treeView1_Click(sender As System.Object, e As System.EventArgs) Handles treeView_dashboard.Click

    End Sub


    ''' <summary>
    ''' Sets fg_byText when any node below a root has Text equal to txtNewNodeText.Text; root nodes
    ''' themselves are not compared.
    ''' </summary>
    Private Sub FindByText()
        ' Call the FindRecursive method on nodes in the TreeView..
        For Each tNode As TreeNode In treeView_dashboard.Nodes
            FindRecursive(tNode)
        Next
    End Sub

    Private Sub FindRecursive(ByVal tNode As TreeNode)
        Dim n As TreeNode
        ' Get a node with the Text property matching the search string.
        For Each n In tNode.Nodes
            ' The search does not stop at a match; it keeps walking the rest of the subtree.
            If n.Text = txtNewNodeText.Text Then
                fg_byText = True
            End If
            ' Recursive method call.
            FindRecursive(n)
        Next n
    End Sub

    ''' <summary>
    ''' Sets fg_byTag when any node below a root has a Tag whose string equals txtNewNodeTag.Text.
    ''' </summary>
    Private Sub FindByTag()
        ' Call the FindRecursiveTag method on nodes in the TreeView..
        For Each tNode As TreeNode In treeView_dashboard.Nodes
            FindRecursiveTag(tNode)
        Next
    End Sub

    Private Sub FindRecursiveTag(ByVal tNode As TreeNode)
        Dim n As TreeNode
        ' Get a node with the Tag property matching the search string.
        For Each n In tNode.Nodes
            If n.Tag.ToString = txtNewNodeTag.Text Then
                fg_byTag = True
            End If
            ' Recursive method call.
            FindRecursiveTag(n)
        Next n
    End Sub

    'legge lista device di DB
    Private Function leggoListaDevicesDB() As Boolean
        ' Without a monitor database connection nothing is read, ds_temp keeps its previous
        ' tables, and Bt_save's lookup of infonet_server may then yield Nothing.
        If fg_mysql_connected_monitor = False Then
            Return False
        End If

        Dim create_Conn_ConnectionString As String = _
                String.Format("server={0};port={1};user id={2}; password={3};Allow User Variables=True", _
                        Server_MySQL_Text, Port_MySQL_Text, UserId_MySQL_Text, Password_MySQL_Text)

        Dim conn_Conn = New MySqlClient.MySqlConnection(create_Conn_ConnectionString)
        ' Open is outside the Try, so a connection failure propagates to the Load handler.
        conn_Conn.Open()

        Dim sqlCmd As String
        ds_temp.Tables.Clear()

        sqlCmd = "select * from hd35ap_s.infonet_server;"

        Try
            Dim da_1 As New MySqlClient.MySqlDataAdapter(sqlCmd, conn_Conn)
            Dim mcbs_1 = New MySqlClient.MySqlCommandBuilder(da_1)

            ' Fill names the table infonet_server, which is the name Bt_save looks up.
            da_1.Fill(ds_temp, "infonet_server")

        Catch ex As Exception
            conn_Conn.Dispose()
            Return False
        End Try

        conn_Conn.Dispose()
        Return True

    End Function

    'New Node
    Public Property NewNodeName() As String
        Get
            Return mNewNodeName
        End Get
        Set(ByVal value As String)
            mNewNodeName = value
        End Set
    End Property

    Public Property NewNodeText() As String
        Get
            Return mNewNodeText
        End Get
        Set(ByVal value As String)
            mNewNodeText = value
        End Set
    End Property

    Public Property NewNodeTag() As String
        Get
            Return mNewNodeTag
        End Get
        Set(ByVal value As String)
            mNewNodeTag = value
        End Set
    End Property
    'fine New Node Property

    Private Sub btnSubmit_Click(sender As System.Object, e As System.EventArgs) Handles btnSubmit.Click
        ' Level-2 nodes get no children here, so this button never builds a tree deeper than root,
        ' child and grandchild.
        If treeView_dashboard.SelectedNode.Level = 2 Then Exit Sub
        ' Each of name, text and tag must be non-empty; the first empty one shows a message and
        ' stops, with no node added.
        If txtNewNodeName.Text <> String.Empty Then
            NewNodeName = txtNewNodeName.Text
        Else
            MessageBox.Show(StringaTesto(3896), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If txtNewNodeText.Text <> String.Empty Then
            NewNodeText = txtNewNodeText.Text
        Else
            MessageBox.Show(StringaTesto(3897), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        If txtNewNodeTag.Text <> String.Empty Then
            NewNodeTag = txtNewNodeTag.Text
        Else
            MessageBox.Show(StringaTesto(3897), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            Dim tvNewTreeNode As New TreeNode
            tvNewTreeNode.Name = txtNewNodeName.Text
            tvNewTreeNode.Text = txtNewNodeText.Text
            tvNewTreeNode.Tag = txtNewNodeTag.Text
            treeView_dashboard.SelectedNode.Nodes.Add(tvNewTreeNode)
            treeView_dashboard.SelectedNode.ExpandAll()
        Catch ex As Exception
        End Try
    End Sub


    Private Function VerficaDuplicato(ByVal _txtNewNodeName As String, ByVal _txtNewNodeText As String, ByVal _txtNewNodeTag As String) As Boolean
        ' Returns True only when the name, the text and the tag each match some node, not
        ' necessarily the same one; for example, name found on one child and text and tag on
        ' another still count as a duplicate.
        fg_byName = False
        fg_byText = False
        fg_byTag = False

        Try
            ' Find with searchAllChildren True searches everything under the root by Name key but
            ' skips the root itself.
            Dim nodesByName() As TreeNode = treeView_dashboard.Nodes(0).Nodes.Find(_txtNewNodeName, True)
            For i As Integer = 0 To nodesByName.Length - 1
                ' Selecting each hit moves the TreeView selection, which fires AfterSelect and
                ' refills the detail boxes; the last match stays selected.
                treeView_dashboard.SelectedNode = nodesByName(i)
                fg_byName = True
            Next
        Catch
        End Try

        ' Text and tag are compared with the text boxes, not with the name, text and tag
        ' parameters.
        FindByText()
        FindByTag()

        If fg_byName = True And fg_byText = True And fg_byTag = True Then
            Return True
        End If


        Return False
    End Function

    Private Sub Tb_new_Click(sender As System.Object, e As System.EventArgs) Handles treeView_dashboard.DoubleClick, AddToolStripMenuItem.Click
        ' The selected node's level picks the dialog: the root opens FormNewDashboard(2), a
        ' level-1 node opens FormNewDashboard(3), and level 2 matches no Case, so nothing happens.
        Select Case treeView_dashboard.SelectedNode.Level
            Case 0

                ' newNameGraph is reset before the dialog so values from an earlier add are not
                ' reused.
                newNameGraph = New TreeNode
                Dim f As New FormNewDashboard(2)
                f.ShowDialog()
                ' A node is added under the root only when the dialog closed with
                ' fg_close_with_saving set; otherwise nothing changes.
                If fg_close_with_saving = False Then
                Else
                    txtNewNodeText.Text = newNameGraph.Text
                    txtNewNodeName.Text = newNameGraph.Name
                    txtNewNodeTag.Text = newNameGraph.Tag

                    If txtNewNodeName.Text <> String.Empty Then
                        NewNodeName = txtNewNodeName.Text
                    Else
                        MessageBox.Show(StringaTesto(3896), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Exit Select ends the handler, so an empty field cancels the add after
                        ' the message.
                        Exit Select
                    End If

                    If txtNewNodeText.Text <> String.Empty Then
                        NewNodeText = txtNewNodeText.Text
                    Else
                        MessageBox.Show(StringaTesto(3897), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Select
                    End If

                    If txtNewNodeTag.Text <> String.Empty Then
                        NewNodeTag = txtNewNodeTag.Text
                    Else
                        MessageBox.Show(StringaTesto(3897), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Select
                    End If

                    Try
                        ' Added through the node overload, this child takes the TreeView's default
                        ' image indexes.
                        Dim tvNewTreeNode As New TreeNode
                        tvNewTreeNode.Name = txtNewNodeName.Text
                        tvNewTreeNode.Text = txtNewNodeText.Text
                        tvNewTreeNode.Tag = txtNewNodeTag.Text
                        treeView_dashboard.SelectedNode.Nodes.Add(tvNewTreeNode)
                        treeView_dashboard.SelectedNode.ExpandAll()
                    Catch ex As Exception
                    End Try
                End If

            Case 1

                newNameGraph = New TreeNode

                ' This branch reads newNameGraph without checking fg_close_with_saving; if the
                ' dialog left the fresh node untouched, its empty Name trips the first check and
                ' nothing is added.
                Dim f As New FormNewDashboard(3)
                f.ShowDialog()

                txtNewNodeText.Text = newNameGraph.Text
                txtNewNodeName.Text = newNameGraph.Name
                txtNewNodeTag.Text = newNameGraph.Tag

                If txtNewNodeName.Text <> String.Empty Then
                    NewNodeName = txtNewNodeName.Text
                Else
                    MessageBox.Show(StringaTesto(3896), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Select
                End If

                If txtNewNodeText.Text <> String.Empty Then
                    NewNodeText = txtNewNodeText.Text
                Else
                    MessageBox.Show(StringaTesto(3897), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Select
                End If

                If txtNewNodeTag.Text <> String.Empty Then
                    NewNodeTag = txtNewNodeTag.Text
                Else
                    MessageBox.Show(StringaTesto(3897), "HDServer1", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Select
                End If

                Try
                    Dim tvNewTreeNode As New TreeNode
                    tvNewTreeNode.Name = txtNewNodeName.Text
                    tvNewTreeNode.Text = txtNewNodeText.Text
                    tvNewTreeNode.Tag = txtNewNodeTag.Text
                    ' This overload takes key, text and image indexes, so the node shows image 3
                    ' whether selected or not; the tag typed in the dialog is set on the returned
                    ' node.
                    Dim addedNode As TreeNode = treeView_dashboard.SelectedNode.Nodes.Add(tvNewTreeNode.Name, tvNewTreeNode.Text, 3, 3)
                    addedNode.Tag = tvNewTreeNode.Tag
                    treeView_dashboard.SelectedNode.ExpandAll()
                Catch
                End Try

        End Select
    End Sub

    Private Sub Bt_save_Click(sender As Object, e As EventArgs) Handles Bt_save.Click
        ' Hands over the edited copy and the infonet_server table; Me.Close follows at once, and
        ' Bt_exit closes without this call, so unsaved edits are lost.
        FormStartStopMonitor.Salva_dashboard(mainNode, ds_temp.Tables("infonet_server"))
        Me.Close()
    End Sub

    Private Sub Bt_exit2_Click(sender As Object, e As EventArgs) Handles Bt_exit.Click
        Me.Close()
    End Sub

End Class
