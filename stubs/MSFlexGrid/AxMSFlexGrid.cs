// Stands in for the MSFlexGrid ActiveX control and its wrapper (AxMSFlexGridLib/MSFlexGridLib): a WinForms grid over DataGridView.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace MSFlexGridLib
{
    public enum AlignmentSettings { flexAlignLeftCenter = 1, flexAlignCenterCenter = 4 }
    public enum SelectionModeSettings { flexSelectionFree = 0, flexSelectionByRow = 1 }
}

namespace AxMSFlexGridLib
{
    public class DMSFlexGridEvents_KeyPressEvent
    {
        public short keyAscii;
        public DMSFlexGridEvents_KeyPressEvent(short keyAscii) { this.keyAscii = keyAscii; }
    }

    public class DMSFlexGridEvents_KeyDownEvent
    {
        public short keyCode;
        public short shift;
        public DMSFlexGridEvents_KeyDownEvent(short keyCode, short shift) { this.keyCode = keyCode; this.shift = shift; }
    }

    public delegate void DMSFlexGridEvents_KeyPressEventHandler(object sender, DMSFlexGridEvents_KeyPressEvent e);
    public delegate void DMSFlexGridEvents_KeyDownEventHandler(object sender, DMSFlexGridEvents_KeyDownEvent e);

    // Every row and column, fixed ones included, is a DataGridView row or column; the grid's own headers are hidden.
    public class AxMSFlexGrid : Control, ISupportInitialize
    {
        private const int Twips = 15;
        private static readonly DataGridViewContentAlignment[] Alignments =
        {
            DataGridViewContentAlignment.TopLeft, DataGridViewContentAlignment.MiddleLeft, DataGridViewContentAlignment.BottomLeft,
            DataGridViewContentAlignment.TopCenter, DataGridViewContentAlignment.MiddleCenter, DataGridViewContentAlignment.BottomCenter,
            DataGridViewContentAlignment.TopRight, DataGridViewContentAlignment.MiddleRight, DataGridViewContentAlignment.BottomRight,
            DataGridViewContentAlignment.MiddleLeft
        };

        // Enter and Escape reach KeyPress as keys of the grid instead of moving the cell or cancelling.
        private class Grid : DataGridView
        {
            protected override bool ProcessDialogKey(Keys keyData)
            {
                var k = keyData & Keys.KeyCode;
                return k != Keys.Enter && k != Keys.Escape && base.ProcessDialogKey(keyData);
            }

            protected override bool ProcessDataGridViewKey(KeyEventArgs e)
            {
                return e.KeyCode != Keys.Enter && base.ProcessDataGridViewKey(e);
            }
        }

        private readonly Grid g = new Grid
        {
            Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
            AllowUserToResizeRows = false, AllowUserToOrderColumns = false, RowHeadersVisible = false,
            ColumnHeadersVisible = false, MultiSelect = true, SelectionMode = DataGridViewSelectionMode.CellSelect,
            BackgroundColor = SystemColors.AppWorkspace, EditMode = DataGridViewEditMode.EditProgrammatically
        };
        private int row, col, rowSel, fixedRows = 1, fixedCols = 1, mouseCol;
        private bool syncing;
        private MSFlexGridLib.SelectionModeSettings selectionMode;

        public event DMSFlexGridEvents_KeyPressEventHandler KeyPressEvent;
        public event DMSFlexGridEvents_KeyDownEventHandler KeyDownEvent;
        public event EventHandler DblClick, RowColChange, Scroll;

        public AxMSFlexGrid()
        {
            Controls.Add(g);
            Cols = 2;
            Rows = 2;
            row = rowSel = 1;
            col = 1;
            g.KeyPress += (s, e) =>
            {
                var a = new DMSFlexGridEvents_KeyPressEvent((short)e.KeyChar);
                KeyPressEvent?.Invoke(this, a);
                if (a.keyAscii == 0) e.Handled = true;
            };
            g.KeyDown += (s, e) => KeyDownEvent?.Invoke(this, new DMSFlexGridEvents_KeyDownEvent((short)e.KeyCode,
                (short)((e.Shift ? 1 : 0) | (e.Control ? 2 : 0) | (e.Alt ? 4 : 0))));
            g.DoubleClick += (s, e) => DblClick?.Invoke(this, e);
            g.Scroll += (s, e) => Scroll?.Invoke(this, EventArgs.Empty);
            g.CellMouseMove += (s, e) =>
            {
                mouseCol = e.ColumnIndex;
                if (e.Button == MouseButtons.Left && e.RowIndex >= fixedRows && e.ColumnIndex >= fixedCols)
                    rowSel = e.RowIndex;
            };
            g.CellMouseDown += (s, e) => mouseCol = e.ColumnIndex;
            g.CellPainting += PaintOwnFont;
            g.CurrentCellChanged += (s, e) =>
            {
                var c = g.CurrentCell;
                if (syncing || c == null || c.RowIndex < fixedRows || c.ColumnIndex < fixedCols) return;
                rowSel = c.RowIndex;
                if ((ModifierKeys & Keys.Shift) != 0) return;
                if (row == c.RowIndex && col == c.ColumnIndex) return;
                row = c.RowIndex;
                col = c.ColumnIndex;
                RowColChange?.Invoke(this, EventArgs.Empty);
            };
        }

        // The ActiveX state saved by the designer; the grid keeps its defaults and the code sets what it needs.
        [Browsable(false), DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public AxHost.State OcxState { get; set; }

        public void BeginInit() { }
        public void EndInit() { }

        protected override void OnGotFocus(EventArgs e)
        {
            base.OnGotFocus(e);
            g.Focus();
        }

        public new bool Focused { get { return g.Focused || base.Focused; } }

        public int Rows
        {
            get { return g.Rows.Count; }
            set
            {
                if (value == 0) g.Rows.Clear();
                while (g.Rows.Count > value) g.Rows.RemoveAt(g.Rows.Count - 1);
                int first = g.Rows.Count;
                if (value > first) g.Rows.Add(value - first);
                for (int i = first; i < value && i < fixedRows; i++) StyleFixed(g.Rows[i].DefaultCellStyle, g.Rows[i]);
                if (row >= value) row = rowSel = Math.Max(0, value - 1);
            }
        }

        public int Cols
        {
            get { return g.Columns.Count; }
            set
            {
                int first = g.Columns.Count;
                g.ColumnCount = value;
                for (int i = first; i < value; i++)
                {
                    g.Columns[i].SortMode = DataGridViewColumnSortMode.NotSortable;
                    g.Columns[i].MinimumWidth = 2;
                    g.Columns[i].Width = 64;
                    if (i < fixedCols) StyleFixed(g.Columns[i].DefaultCellStyle, g.Columns[i]);
                }
                if (col >= value) col = Math.Max(0, value - 1);
            }
        }

        public int FixedRows
        {
            get { return fixedRows; }
            set
            {
                fixedRows = value;
                foreach (DataGridViewRow r in g.Rows)
                    if (r.Index < value) StyleFixed(r.DefaultCellStyle, r); else Unstyle(r.DefaultCellStyle, r);
            }
        }

        public int FixedCols
        {
            get { return fixedCols; }
            set
            {
                fixedCols = value;
                foreach (DataGridViewColumn c in g.Columns)
                    if (c.Index < value) StyleFixed(c.DefaultCellStyle, c); else Unstyle(c.DefaultCellStyle, c);
            }
        }

        // Fixed columns stay in view; fixed rows scroll with the rest (Mono's grid leaves frozen rows' text unpainted).
        private static void StyleFixed(DataGridViewCellStyle s, DataGridViewBand band)
        {
            s.BackColor = s.SelectionBackColor = SystemColors.Control;
            s.SelectionForeColor = SystemColors.ControlText;
            band.Frozen = band is DataGridViewColumn;
        }

        private static void Unstyle(DataGridViewCellStyle s, DataGridViewBand band)
        {
            s.BackColor = s.SelectionBackColor = Color.Empty;
            s.SelectionForeColor = Color.Empty;
            band.Frozen = false;
        }

        // Cells given their own font are drawn here, clipped to the cell as the control does, since Mono's grid
        // drops text taller than the row. Wingdings' box marks (168 empty, 254 checked) become the boxes of the
        // font used instead where Wingdings is not installed.
        private void PaintOwnFont(object sender, DataGridViewCellPaintingEventArgs e)
        {
            if (e.RowIndex < 0 || e.ColumnIndex < 0) return;
            var cell = g[e.ColumnIndex, e.RowIndex];
            if (cell.Style.Font == null) return;
            var text = Convert.ToString(e.Value);
            if (string.Equals(cell.Tag as string, "Wingdings", StringComparison.OrdinalIgnoreCase) && cell.Style.Font.Name != "Wingdings")
                text = text.Replace('¨', '☐').Replace('þ', '☑');
            bool selected = (e.State & DataGridViewElementStates.Selected) != 0;
            e.PaintBackground(e.ClipBounds, selected);
            int a = Math.Max(1, Array.IndexOf(Alignments, e.CellStyle.Alignment));
            using (var f = new StringFormat { Alignment = (StringAlignment)(a / 3), LineAlignment = (StringAlignment)(a % 3), FormatFlags = StringFormatFlags.NoWrap })
            using (var b = new SolidBrush(selected ? e.CellStyle.SelectionForeColor : e.CellStyle.ForeColor))
                e.Graphics.DrawString(text, e.CellStyle.Font, b, e.CellBounds, f);
            e.Handled = true;
        }

        public int Row
        {
            get { return row; }
            set { SetCell(value, col); }
        }

        public int Col
        {
            get { return col; }
            set { SetCell(row, value); }
        }

        /// <summary>
        /// RowSel can only be read here, whereas MSFlexGrid also lets code set it to extend the
        /// selection.
        /// </summary>
        public int RowSel { get { return rowSel; } }

        // Moving the current cell shows it as the selection without scrolling, and raises RowColChange.
        private void SetCell(int r, int c)
        {
            if (r < 0 || r >= Rows || c < 0 || c >= Cols) throw new ArgumentOutOfRangeException(null, "Invalid Row or Col value");
            bool changed = r != row || c != col;
            row = rowSel = r;
            col = c;
            syncing = true;
            g.ClearSelection();
            if (selectionMode == MSFlexGridLib.SelectionModeSettings.flexSelectionByRow) g.Rows[r].Selected = true;
            else if (g.Columns[c].Visible) g[c, r].Selected = true;
            syncing = false;
            if (changed) RowColChange?.Invoke(this, EventArgs.Empty);
        }

        public MSFlexGridLib.SelectionModeSettings SelectionMode
        {
            get { return selectionMode; }
            set
            {
                selectionMode = value;
                g.SelectionMode = value == MSFlexGridLib.SelectionModeSettings.flexSelectionByRow
                    ? DataGridViewSelectionMode.FullRowSelect : DataGridViewSelectionMode.CellSelect;
            }
        }

        public sealed class TextMatrixItems
        {
            private readonly AxMSFlexGrid owner;
            internal TextMatrixItems(AxMSFlexGrid owner) { this.owner = owner; }
            public string this[int row, int col]
            {
                get { return owner.get_TextMatrix(row, col); }
                set { owner.set_TextMatrix(row, col, value); }
            }
        }

        public sealed class ColWidthItems
        {
            private readonly AxMSFlexGrid owner;
            internal ColWidthItems(AxMSFlexGrid owner) { this.owner = owner; }
            public int this[int col]
            {
                get { return owner.get_ColWidth(col); }
                set { owner.set_ColWidth(col, value); }
            }
        }

        public TextMatrixItems TextMatrix { get { return new TextMatrixItems(this); } }
        public string get_TextMatrix(int row, int col) { return Convert.ToString(g[col, row].Value); }
        public void set_TextMatrix(int row, int col, string value) { g[col, row].Value = value; }

        // Widths are in twips (15 to a pixel); a width of 0 hides the column.
        public ColWidthItems ColWidth { get { return new ColWidthItems(this); } }
        public int get_ColWidth(int col) { return g.Columns[col].Visible ? g.Columns[col].Width * Twips : 0; }

        public void set_ColWidth(int col, int value)
        {
            // Every width of 0 or less hides the column, including -1, which MSFlexGrid takes as a
            // reset to the default width.
            g.Columns[col].Visible = value > 0;
            if (value > 0) g.Columns[col].Width = Math.Max(2, value / Twips);
        }

        /// <summary>
        /// Value 9, general alignment, maps to middle-left for all cells, whereas under it
        /// MSFlexGrid aligns text left and numbers right.
        /// </summary>
        public void set_ColAlignment(int col, short value) { g.Columns[col].DefaultCellStyle.Alignment = Alignments[value]; }

        private DataGridViewCell Cell { get { return g[col, row]; } }
        private Font CellFont { get { return Cell.Style.Font ?? g.DefaultCellStyle.Font ?? g.Font; } }

        public short CellAlignment
        {
            get { return (short)Math.Max(0, Array.IndexOf(Alignments, Cell.InheritedStyle.Alignment)); }
            set { Cell.Style.Alignment = Alignments[value]; }
        }

        public string CellFontName
        {
            get { return CellFont.Name; }
            set
            {
                Cell.Tag = value;
                Cell.Style.Font = new Font(value, CellFont.Size);
            }
        }

        public float CellFontSize
        {
            get { return CellFont.Size; }
            set { Cell.Style.Font = new Font(CellFont.FontFamily, value); }
        }

        public Color CellForeColor
        {
            get { return Cell.Style.ForeColor.IsEmpty ? Color.Black : Cell.Style.ForeColor; }
            set { Cell.Style.ForeColor = value; }
        }

        /// <summary>
        /// A cell out of view gives an empty rectangle, so CellLeft, CellTop and CellWidth read 0,
        /// whereas MSFlexGrid scrolls the current cell into view when they are read.
        /// </summary>
        private Rectangle CellBounds { get { return g.GetCellDisplayRectangle(col, row, false); } }
        public int CellLeft { get { return CellBounds.Left * Twips; } }
        public int CellTop { get { return CellBounds.Top * Twips; } }
        public int CellWidth { get { return CellBounds.Width * Twips; } }

        public int MouseCol { get { return mouseCol; } }

        /// <summary>
        /// TopRow can only be read here, whereas MSFlexGrid also lets code set it to scroll the
        /// grid.
        /// </summary>
        public int TopRow { get { return Math.Max(fixedRows, g.FirstDisplayedScrollingRowIndex); } }

        public bool RowIsVisible(int index)
        {
            return index < fixedRows || (index >= TopRow && index < g.FirstDisplayedScrollingRowIndex + g.DisplayedRowCount(false));
        }

        // A new last row (or one at index) whose cells take the item's tab-separated parts.
        public void AddItem(string item, object index = null)
        {
            int r = index == null ? g.Rows.Count : Convert.ToInt32(index);
            if (r == g.Rows.Count) g.Rows.Add(); else g.Rows.Insert(r, 1);
            if (r < fixedRows) StyleFixed(g.Rows[r].DefaultCellStyle, g.Rows[r]);
            var parts = (item ?? "").Split('\t');
            for (int c = 0; c < parts.Length && c < Cols; c++) g[c, r].Value = parts[c];
        }

        public void RemoveItem(int index)
        {
            // Any row can be removed here, including fixed rows and the last non-fixed row,
            // whereas MSFlexGrid raises an error for those.
            g.Rows.RemoveAt(index);
            if (row >= Rows) row = rowSel = Math.Max(0, Rows - 1);
        }
    }
}
