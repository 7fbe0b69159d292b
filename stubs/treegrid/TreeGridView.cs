// Stand-in for the AdvancedDataGridView tree grid (TreeGridView, TreeGridNode, TreeGridColumn,
// TreeGridNodeCollection) used by FrmAlm04, FrmAmp01, FrmApt01, FrmCos01, FrmIng13, FrmIng14 and
// FrmIng24. A working tree grid on DataGridView: every node is a grid row; a node is shown when
// all its ancestors are expanded; Expand/Collapse insert and remove the descendants' rows; the
// tree column paints indent, an expand glyph and the node image (Image, ImageList(ImageIndex) or
// the column's DefaultNodeImage). Only the members the forms call, plus the click on the glyph.
using System;
using System.Collections;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace AdvancedDataGridView
{
    public class TreeGridView : DataGridView
    {
        private readonly TreeGridNodeCollection nodos;

        public TreeGridView()
        {
            nodos = new TreeGridNodeCollection(this, null);
            RowTemplate = new TreeGridNode();
        }

        public TreeGridNodeCollection Nodes { get { return nodos; } }

        public ImageList ImageList { get; set; }

        public TreeGridNode CurrentNode { get { return CurrentRow as TreeGridNode; } }

        // Index of the first row after the node and its shown descendants.
        internal int FilaSiguiente(TreeGridNode nodo)
        {
            if (nodo.Expandido && nodo.Nodes.Count > 0)
            {
                TreeGridNode ultimo = nodo.Nodes[nodo.Nodes.Count - 1];
                if (ultimo.Mostrado) return FilaSiguiente(ultimo);
            }
            return nodo.Index + 1;
        }

        // Puts the node's row at the index, and then its descendants when it is expanded.
        internal int Mostrar(TreeGridNode nodo, int indice)
        {
            if (nodo.Cells.Count == 0)
            {
                nodo.CreateCells(this);
                object[] valores = nodo.ValoresIniciales;
                for (int i = 0; i < valores.Length && i < nodo.Cells.Count; i++) nodo.Cells[i].Value = valores[i];
            }
            Rows.Insert(indice, nodo);
            indice++;
            if (nodo.Expandido)
                foreach (TreeGridNode hijo in nodo.Nodes) indice = Mostrar(hijo, indice);
            return indice;
        }

        internal void Ocultar(TreeGridNode nodo)
        {
            foreach (TreeGridNode hijo in nodo.Nodes)
                if (hijo.Mostrado) Ocultar(hijo);
            if (nodo.Mostrado) Rows.Remove(nodo);
        }

        protected override void OnCellMouseDown(DataGridViewCellMouseEventArgs e)
        {
            if (e.RowIndex >= 0 && e.ColumnIndex >= 0 && Columns[e.ColumnIndex] is TreeGridColumn)
            {
                TreeGridNode nodo = Rows[e.RowIndex] as TreeGridNode;
                if (nodo != null && nodo.Nodes.Count > 0)
                {
                    int izquierda = TreeGridCell.Sangria(nodo) - TreeGridCell.AnchoNivel;
                    if (e.X >= izquierda && e.X < izquierda + TreeGridCell.AnchoNivel)
                    {
                        if (nodo.Expandido) nodo.Collapse(); else nodo.Expand();
                        return;
                    }
                }
            }
            base.OnCellMouseDown(e);
        }
    }

    public class TreeGridNode : DataGridViewRow
    {
        private readonly TreeGridNodeCollection hijos;
        internal TreeGridView Vista;
        internal TreeGridNode Padre;
        internal bool Expandido;
        internal object[] ValoresIniciales = new object[0];

        public TreeGridNode()
        {
            hijos = new TreeGridNodeCollection(null, this);
            ImageIndex = -1;
        }

        public TreeGridNodeCollection Nodes { get { return hijos; } }

        public int ImageIndex { get; set; }

        public Image Image { get; set; }

        public int Level { get { return Padre == null ? 1 : Padre.Level + 1; } }

        public bool IsExpanded { get { return Expandido; } }

        internal bool Mostrado { get { return Vista != null && DataGridView == Vista; } }

        /// <summary>
        /// In this stub the call raises no expanding or expanded events and cannot be cancelled, so
        /// it always returns true. The library raises NodeExpanding and NodeExpanded and returns
        /// false when a handler cancels.
        /// </summary>
        public bool Expand()
        {
            if (!Expandido)
            {
                Expandido = true;
                if (Mostrado)
                {
                    int indice = Index + 1;
                    foreach (TreeGridNode hijo in hijos) indice = Vista.Mostrar(hijo, indice);
                }
                if (Mostrado) Vista.InvalidateRow(Index);
            }
            return true;
        }

        /// <summary>
        /// In this stub the call raises no collapsing or collapsed events and always returns true.
        /// The library raises NodeCollapsing and NodeCollapsed, where a handler can cancel.
        /// </summary>
        public bool Collapse()
        {
            if (Expandido)
            {
                Expandido = false;
                if (Mostrado)
                {
                    foreach (TreeGridNode hijo in hijos) Vista.Ocultar(hijo);
                    Vista.InvalidateRow(Index);
                }
            }
            return true;
        }

        public override object Clone()
        {
            var copia = new TreeGridNode();
            copia.Height = Height;
            copia.DefaultCellStyle = DefaultCellStyle;
            return copia;
        }
    }

    public class TreeGridNodeCollection : IEnumerable<TreeGridNode>
    {
        private readonly List<TreeGridNode> lista = new List<TreeGridNode>();
        private readonly TreeGridView vista;
        private readonly TreeGridNode dueno;

        internal TreeGridNodeCollection(TreeGridView vista, TreeGridNode dueno)
        {
            this.vista = vista;
            this.dueno = dueno;
        }

        private TreeGridView Vista { get { return vista ?? dueno.Vista; } }

        public int Count { get { return lista.Count; } }

        public TreeGridNode this[int index] { get { return lista[index]; } }

        public TreeGridNode Add(params object[] values)
        {
            var nodo = new TreeGridNode();
            nodo.ValoresIniciales = values ?? new object[0];
            return Agregar(nodo);
        }

        private TreeGridNode Agregar(TreeGridNode nodo)
        {
            TreeGridView v = Vista;
            nodo.Padre = dueno;
            Asignar(nodo, v);
            if (v != null && (dueno == null || (dueno.Mostrado && dueno.Expandido)))
            {
                int indice = dueno == null ? v.Rows.Count : v.FilaSiguiente(dueno);
                lista.Add(nodo);
                v.Mostrar(nodo, indice);
                if (dueno != null) v.InvalidateRow(dueno.Index);
            }
            else
            {
                lista.Add(nodo);
            }
            return nodo;
        }

        private static void Asignar(TreeGridNode nodo, TreeGridView v)
        {
            nodo.Vista = v;
            foreach (TreeGridNode hijo in nodo.Nodes) Asignar(hijo, v);
        }

        public void Clear()
        {
            TreeGridView v = Vista;
            if (v != null)
            {
                if (dueno == null) v.Rows.Clear();
                else foreach (TreeGridNode n in lista) v.Ocultar(n);
            }
            lista.Clear();
        }

        public IEnumerator<TreeGridNode> GetEnumerator() { return lista.GetEnumerator(); }

        IEnumerator IEnumerable.GetEnumerator() { return lista.GetEnumerator(); }
    }

    public class TreeGridColumn : DataGridViewTextBoxColumn
    {
        public TreeGridColumn()
        {
            CellTemplate = new TreeGridCell();
        }

        public Image DefaultNodeImage { get; set; }

        public override object Clone()
        {
            var c = (TreeGridColumn)base.Clone();
            c.DefaultNodeImage = DefaultNodeImage;
            return c;
        }
    }

    public class TreeGridCell : DataGridViewTextBoxCell
    {
        internal const int AnchoNivel = 16;
        private const int AnchoImagen = 18;

        // Left edge of the text area: one step per level, the image after the glyph.
        internal static int Sangria(TreeGridNode nodo)
        {
            return nodo.Level * AnchoNivel;
        }

        private static Image ImagenDe(TreeGridNode nodo, TreeGridColumn columna)
        {
            if (nodo.Image != null) return nodo.Image;
            ImageList lista = nodo.Vista != null ? nodo.Vista.ImageList : null;
            if (lista != null && nodo.ImageIndex >= 0 && nodo.ImageIndex < lista.Images.Count) return lista.Images[nodo.ImageIndex];
            return columna != null ? columna.DefaultNodeImage : null;
        }

        protected override void Paint(Graphics graphics, Rectangle clipBounds, Rectangle cellBounds, int rowIndex,
            DataGridViewElementStates cellState, object value, object formattedValue, string errorText,
            DataGridViewCellStyle cellStyle, DataGridViewAdvancedBorderStyle advancedBorderStyle, DataGridViewPaintParts paintParts)
        {
            TreeGridNode nodo = OwningRow as TreeGridNode;
            if (nodo == null)
            {
                base.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, cellStyle, advancedBorderStyle, paintParts);
                return;
            }
            Image imagen = ImagenDe(nodo, OwningColumn as TreeGridColumn);
            int sangria = Sangria(nodo) + (imagen != null ? AnchoImagen : 0);
            var estilo = new DataGridViewCellStyle(cellStyle);
            estilo.Padding = new Padding(sangria, cellStyle.Padding.Top, cellStyle.Padding.Right, cellStyle.Padding.Bottom);
            base.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText, estilo, advancedBorderStyle, paintParts);

            int medio = cellBounds.Top + cellBounds.Height / 2;
            int xGlifo = cellBounds.Left + Sangria(nodo) - AnchoNivel + 4;
            if (nodo.Nodes.Count > 0)
            {
                var caja = new Rectangle(xGlifo, medio - 4, 8, 8);
                graphics.FillRectangle(Brushes.White, caja);
                graphics.DrawRectangle(Pens.Gray, caja);
                graphics.DrawLine(Pens.Black, caja.Left + 2, medio, caja.Right - 2, medio);
                if (!nodo.Expandido) graphics.DrawLine(Pens.Black, caja.Left + 4, caja.Top + 2, caja.Left + 4, caja.Bottom - 2);
            }
            if (imagen != null)
            {
                int alto = Math.Min(16, cellBounds.Height - 2);
                graphics.DrawImage(imagen, new Rectangle(cellBounds.Left + Sangria(nodo) + 1, medio - alto / 2, alto, alto));
            }
        }
    }
}
