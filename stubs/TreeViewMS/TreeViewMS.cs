// Stands in for the TreeViewMS control (a Windows Forms TreeView that selects several nodes).
using System;
using System.Collections;
using System.Drawing;
using System.Windows.Forms;

namespace TreeViewMS
{
    /// <summary>
    /// A TreeView whose SelectedNodes holds every selected node: a plain click selects one node,
    /// Ctrl+click adds or removes a node, Shift+click selects the visible nodes between the last
    /// clicked node and this one. Selected nodes are shown highlighted.
    /// </summary>
    public class TreeViewMS : TreeView
    {
        private ArrayList selectedNodes = new ArrayList();
        private TreeNode lastNode;

        public TreeViewMS()
        {
            HideSelection = false;
        }

        /// <summary>The selected nodes in the order they were selected. Setting Nothing empties it.</summary>
        public ArrayList SelectedNodes
        {
            get { return selectedNodes; }
            set
            {
                RemovePaint();
                selectedNodes = value ?? new ArrayList();
                PaintSelected();
            }
        }

        protected override void OnBeforeSelect(TreeViewCancelEventArgs e)
        {
            base.OnBeforeSelect(e);
            bool control = (ModifierKeys & Keys.Control) == Keys.Control;
            bool shift = (ModifierKeys & Keys.Shift) == Keys.Shift;
            // With Ctrl, clicking an already selected node deselects it and keeps SelectedNode as it was.
            if (control && e.Node != null && selectedNodes.Contains(e.Node))
            {
                e.Cancel = true;
                RemovePaint();
                selectedNodes.Remove(e.Node);
                PaintSelected();
            }
        }

        protected override void OnAfterSelect(TreeViewEventArgs e)
        {
            base.OnAfterSelect(e);
            TreeNode node = e.Node;
            if (node == null) return;
            bool control = (ModifierKeys & Keys.Control) == Keys.Control;
            bool shift = (ModifierKeys & Keys.Shift) == Keys.Shift;

            RemovePaint();
            if (control)
            {
                if (!selectedNodes.Contains(node)) selectedNodes.Add(node);
            }
            else if (shift && lastNode != null && lastNode.TreeView == this)
            {
                ArrayList range = NodesBetween(lastNode, node);
                selectedNodes.Clear();
                selectedNodes.AddRange(range);
            }
            else
            {
                selectedNodes.Clear();
                selectedNodes.Add(node);
            }
            lastNode = node;
            PaintSelected();
        }

        /// <summary>The visible nodes from a to b, both included, in tree order.</summary>
        private ArrayList NodesBetween(TreeNode a, TreeNode b)
        {
            var result = new ArrayList();
            if (a.Bounds.Top > b.Bounds.Top)
            {
                TreeNode t = a; a = b; b = t;
            }
            TreeNode n = a;
            while (n != null)
            {
                result.Add(n);
                if (n == b) break;
                n = n.NextVisibleNode;
            }
            if (n == null)
            {
                // b was not reached (e.g. collapsed meanwhile): fall back to the two ends.
                result.Clear();
                result.Add(a);
                if (b != a) result.Add(b);
            }
            return result;
        }

        private void PaintSelected()
        {
            foreach (TreeNode n in selectedNodes)
            {
                if (n == null) continue;
                n.BackColor = SystemColors.Highlight;
                n.ForeColor = SystemColors.HighlightText;
            }
        }

        private void RemovePaint()
        {
            foreach (TreeNode n in selectedNodes)
            {
                if (n == null) continue;
                n.BackColor = BackColor;
                n.ForeColor = ForeColor;
            }
        }
    }
}
