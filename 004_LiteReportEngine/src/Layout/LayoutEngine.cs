/*
 * Splits the printable area of a page into a grid of equal cells. The margins give the content
 * rectangle, and the cut bands and gaps between neighbouring columns and rows are subtracted from
 * it. The remaining space is shared equally among the cells. Each cell gets an outer rectangle and
 * a design rectangle shrunk by padding, and cells are added row by row, left to right, with a
 * running index.
 */
using System;
using LiteReport.Engine.Model;

namespace LiteReport.Engine.Layout
{
    public static class LayoutEngine
    {
        public static LayoutResult Recalculate(Document document)
        {
            if (document == null) throw new ArgumentNullException(nameof(document));
            return Recalculate(document.Page, document.Grid);
        }

        /// <summary>
        /// Column/Row는 가로세로와 무관하게 칸의 행·열 인덱스다.
        /// 페이지 방향·용지 크기는 유효 W/H에만 반영된다.
        /// </summary>
        public static LayoutResult Recalculate(PageSetup page, GridSetup grid)
        {
            if (page == null) throw new ArgumentNullException(nameof(page));
            if (grid == null) throw new ArgumentNullException(nameof(grid));
            if (grid.Cols < 1) throw new ArgumentOutOfRangeException(nameof(grid), "Cols must be >= 1.");
            if (grid.Rows < 1) throw new ArgumentOutOfRangeException(nameof(grid), "Rows must be >= 1.");

            double W = page.EffectiveWidth;
            double H = page.EffectiveHeight;
            double gridX = page.MarginLeft;
            double gridY = page.MarginTop;
            double gridW = W - page.MarginLeft - page.MarginRight;
            double gridH = H - page.MarginTop - page.MarginBottom;
            if (gridW <= 0 || gridH <= 0)
                throw new InvalidOperationException("Page margins leave no content area.");

            // Negative cut bands and gaps are treated as zero. Padding is not clamped and is only
            // checked against the final cell size.
            double cutX = Math.Max(0.0, grid.CutBandX);
            double cutY = Math.Max(0.0, grid.CutBandY);
            double gapX = Math.Max(0.0, grid.GapX);
            double gapY = Math.Max(0.0, grid.GapY);
            double totalCutX = cutX * Math.Max(0, grid.Cols - 1);
            double totalCutY = cutY * Math.Max(0, grid.Rows - 1);
            double usableW = gridW - totalCutX;
            double usableH = gridH - totalCutY;
            if (usableW <= 0)
                throw new InvalidOperationException("CutBandX leaves no column width.");
            if (usableH <= 0)
                throw new InvalidOperationException("CutBandY leaves no row height.");

            // Worked example: a page width of 210 with 10 mm margins gives gridW 190. With 2
            // columns, cut band 4 and gap 2, usableW is 186 and cellW is (186 - 2) / 2 = 92.
            double totalGapX = gapX * (grid.Cols - 1);
            double totalGapY = gapY * (grid.Rows - 1);
            double cellW = (usableW - totalGapX) / grid.Cols;
            double cellH = (usableH - totalGapY) / grid.Rows;
            if (cellW <= 0 || cellH <= 0)
                throw new InvalidOperationException("Grid gaps leave no cell area.");

            var result = new LayoutResult
            {
                ContentRect = new RectMm(gridX, gridY, gridW, gridH)
            };

            int index = 0;
            for (int row = 0; row < grid.Rows; row++)
            {
                double outerY = gridY + row * (cellH + gapY) + row * cutY;
                for (int col = 0; col < grid.Cols; col++)
                {
                    // Each preceding column adds one cell width, one gap and one cut band. In the
                    // example, column 1 starts at 10 + 94 + 4 = 108 and ends at 200, which is
                    // exactly the right edge of the content area.
                    double outerX = gridX + col * (cellW + gapX) + col * cutX;
                    var outer = new RectMm(outerX, outerY, cellW, cellH);
                    var design = new RectMm(
                        outerX + grid.PaddingLeft,
                        outerY + grid.PaddingTop,
                        cellW - grid.PaddingLeft - grid.PaddingRight,
                        cellH - grid.PaddingTop - grid.PaddingBottom);
                    // Only padding larger than the cell is rejected, so a design rectangle with
                    // zero width or height still passes.
                    if (design.Width < 0 || design.Height < 0)
                        throw new InvalidOperationException("Cell padding exceeds cell size.");

                    result.Cells.Add(new CellRect
                    {
                        Col = col,
                        Row = row,
                        Index = index++,
                        OuterRect = outer,
                        DesignRect = design,
                    });
                }
            }

            return result;
        }
    }
}
