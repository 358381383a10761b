/*
 * Root model object whose defaults already form a usable document: a portrait A4 page, a
 * single-cell grid, exactly one empty cell template and an empty resource map.
 */
namespace LiteReport.Engine.Model
{
    /// <summary>Root document: page setup + grid + templates (one per cell).</summary>
    public sealed class Document
    {
        public string Id { get; set; } = System.Guid.NewGuid().ToString("N");
        public string Name { get; set; } = "Untitled";
        public int Version { get; set; } = 1;
        public LengthUnit Units { get; set; }
        public PageSetup Page { get; set; } = PageSetup.CreateA4(PageOrientation.Portrait);
        public GridSetup Grid { get; set; } = GridSetup.Single();
        public System.Collections.Generic.IList<CellTemplate> Templates { get; set; } = new System.Collections.Generic.List<CellTemplate>
        {
            new CellTemplate(),
        };
        /// <summary>
        /// Resource keys compare ordinally, so lookups here are case-sensitive, unlike the
        /// case-insensitive name searches in DocumentLookup.
        /// </summary>
        public System.Collections.Generic.IDictionary<string, EmbeddedResource> Resources { get; set; } = new System.Collections.Generic.Dictionary<string, EmbeddedResource>(System.StringComparer.Ordinal);
        public TemplateMode TemplateMode { get; set; }
    }
}
