/*
 * Holds copied design elements, row-flow regions and the resources they use for clipboard
 * transfer; DocumentSerializer rejects any payload whose Format differs from its clipboard id.
 */
using System.Collections.Generic;
using LiteReport.Engine.Model;

namespace LiteReport.Engine.Serialization
{
    public sealed class DesignClipboardPayload
    {
        public string Format { get; set; } = "LiteReport.Clipboard/1";

        public List<Element> Elements { get; set; } = new List<Element>();

        public List<RowFlowRegion> RowFlows { get; set; } = new List<RowFlowRegion>();

        public Dictionary<string, EmbeddedResource> Resources { get; set; } =
            new Dictionary<string, EmbeddedResource>();
    }
}
