/*
 * Holds one cell's content: a fresh 32-hex-digit Id, plus the cell's free-standing elements and
 * row-flow regions, both starting as empty lists.
 */
namespace LiteReport.Engine.Model
{
    public sealed class CellTemplate
    {
        public string Id { get; set; } = System.Guid.NewGuid().ToString("N");
        public System.Collections.Generic.IList<Element> Elements { get; set; } = new System.Collections.Generic.List<Element>();
        public System.Collections.Generic.IList<RowFlowRegion> RowFlows { get; set; } = new System.Collections.Generic.List<RowFlowRegion>();

        public int? CellIndex { get; set; }
    }
}
