// Stand-in for the SpannedDataGridView control library (text columns whose cells span several rows or
// columns), which is not served. A DataGridViewTextBoxCellEx with RowSpan/ColumnSpan > 1 paints its
// value over the cells it spans; those cells paint only their background.
using System.Drawing;
using System.Windows.Forms;

namespace SpannedDataGridView
{
    public class DataGridViewTextBoxColumnEx : DataGridViewTextBoxColumn
    {
        public DataGridViewTextBoxColumnEx()
        {
            CellTemplate = new DataGridViewTextBoxCellEx();
        }
    }

    public class DataGridViewTextBoxCellEx : DataGridViewTextBoxCell
    {
        private int columnSpan = 1;
        private int rowSpan = 1;

        public int ColumnSpan
        {
            get { return columnSpan; }
            set { columnSpan = System.Math.Max(1, value); DataGridView?.Invalidate(); }
        }

        public int RowSpan
        {
            get { return rowSpan; }
            set { rowSpan = System.Math.Max(1, value); DataGridView?.Invalidate(); }
        }

        public override object Clone()
        {
            var cell = (DataGridViewTextBoxCellEx)base.Clone();
            cell.columnSpan = columnSpan;
            cell.rowSpan = rowSpan;
            return cell;
        }

        /// <summary>The spanning cell that covers this one, or null.</summary>
        private DataGridViewTextBoxCellEx Owner()
        {
            DataGridView g = DataGridView;
            for (int r = RowIndex; r >= 0; r--)
                for (int c = ColumnIndex; c >= 0; c--)
                {
                    if (r == RowIndex && c == ColumnIndex) continue;
                    if (g.Rows[r].Cells[c] is DataGridViewTextBoxCellEx o
                        && r + o.rowSpan > RowIndex && c + o.columnSpan > ColumnIndex)
                        return o;
                }
            return null;
        }

        protected override void Paint(Graphics graphics, Rectangle clipBounds, Rectangle cellBounds, int rowIndex,
            DataGridViewElementStates cellState, object value, object formattedValue, string errorText,
            DataGridViewCellStyle cellStyle, DataGridViewAdvancedBorderStyle advancedBorderStyle,
            DataGridViewPaintParts paintParts)
        {
            if (DataGridView == null || rowIndex < 0 || (rowSpan == 1 && columnSpan == 1 && Owner() == null))
            {
                base.Paint(graphics, clipBounds, cellBounds, rowIndex, cellState, value, formattedValue, errorText,
                    cellStyle, advancedBorderStyle, paintParts);
                return;
            }
            // Covered cells and the spanning cell all paint the whole spanned area from its owner.
            DataGridViewTextBoxCellEx owner = rowSpan > 1 || columnSpan > 1 ? this : Owner();
            var g = DataGridView;
            Rectangle area = new Rectangle(cellBounds.X, cellBounds.Y, 0, 0);
            for (int c = owner.ColumnIndex; c < ColumnIndex; c++) area.X -= g.Columns[c].Width;
            for (int r = owner.RowIndex; r < rowIndex; r++) area.Y -= g.Rows[r].Height;
            for (int c = 0; c < owner.columnSpan && owner.ColumnIndex + c < g.ColumnCount; c++)
                area.Width += g.Columns[owner.ColumnIndex + c].Width;
            for (int r = 0; r < owner.rowSpan && owner.RowIndex + r < g.RowCount; r++)
                area.Height += g.Rows[owner.RowIndex + r].Height;
            Region clip = graphics.Clip;
            graphics.SetClip(cellBounds);
            owner.PaintOwner(graphics, area);
            graphics.Clip = clip;
        }

        private void PaintOwner(Graphics graphics, Rectangle area)
        {
            DataGridViewCellStyle style = InheritedStyle;
            using (var back = new SolidBrush(Selected ? style.SelectionBackColor : style.BackColor))
                graphics.FillRectangle(back, area);
            using (var pen = new Pen(DataGridView.GridColor))
                graphics.DrawRectangle(pen, area.X - 1, area.Y - 1, area.Width, area.Height);
            TextRenderer.DrawText(graphics, System.Convert.ToString(FormattedValue), style.Font, area,
                Selected ? style.SelectionForeColor : style.ForeColor,
                TextFormatFlags.VerticalCenter | TextFormatFlags.WordBreak | TextFormatFlags.HorizontalCenter);
        }
    }
}
