Option Explicit On 

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class StoreTree
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            If Not (StoreTree.StoreImage Is Nothing) Then
                StoreTree.StoreImage.Dispose()
            End If
            If Not (StoreTree.SpaceImage Is Nothing) Then
                StoreTree.SpaceImage.Dispose()
            End If
            If Not (StoreTree.InboxImage Is Nothing) Then
                StoreTree.InboxImage.Dispose()
            End If
            If Not (StoreTree.OutboxImage Is Nothing) Then
                StoreTree.OutboxImage.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Tree As Infragistics.Win.UltraWinTree.UltraTree

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim Override1 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override
        Dim Override2 As Infragistics.Win.UltraWinTree.Override = New Infragistics.Win.UltraWinTree.Override
        Dim Override3 As Infragistics.Win.UltraWinTree.Override
        Dim resources As System.Resources.ResourceManager
        Dim UltraTreeNode1 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        resources = New System.Resources.ResourceManager(GetType(StoreTree))
        Dim UltraTreeNode2 As Infragistics.Win.UltraWinTree.UltraTreeNode = New Infragistics.Win.UltraWinTree.UltraTreeNode
        Override3 = New Infragistics.Win.UltraWinTree.Override
        Me.Tree = New Infragistics.Win.UltraWinTree.UltraTree
        CType(Me.Tree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tree
        '
        Me.Tree.AllowDrop = True
        Me.Tree.BorderStyle = Infragistics.Win.UIElementBorderStyle.None
        Me.Tree.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tree.FullRowSelect = True
        Me.Tree.HideSelection = False
        Me.Tree.ImagePadding = 0
        Me.Tree.Location = New System.Drawing.Point(0, 0)
        Me.Tree.Name = "Tree"
        Override1.NodeSpacingBefore = 4
        Override2.NodeSpacingBefore = 4
        Me.Tree.NodeLevelOverrides.Add(Override1)
        Me.Tree.NodeLevelOverrides.Add(Override2)
        UltraTreeNode1.Key = "All Stores"
        UltraTreeNode1.LeftImages.Add(CType(resources.GetObject("resource"), Object))
        UltraTreeNode1.Text = "All Stores"
        UltraTreeNode2.Key = "Conflicts"
        UltraTreeNode2.LeftImages.Add(CType(resources.GetObject("resource1"), Object))
        UltraTreeNode2.Text = "Conflicts"
        Me.Tree.Nodes.AddRange(New Infragistics.Win.UltraWinTree.UltraTreeNode() {UltraTreeNode1, UltraTreeNode2})
        Override3.SelectionType = Infragistics.Win.UltraWinTree.SelectType.None
        Me.Tree.Override = Override3
        Me.Tree.PathSeparator = " / "
        Me.Tree.RightImagesSize = New System.Drawing.Size(30, 16)
        Me.Tree.ShowLines = False
        Me.Tree.Size = New System.Drawing.Size(232, 280)
        Me.Tree.TabIndex = 0
        '
        'StoreTree
        '
        Me.AllowDrop = True
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.Tree)
        Me.Name = "StoreTree"
        Me.Size = New System.Drawing.Size(232, 280)
        CType(Me.Tree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
