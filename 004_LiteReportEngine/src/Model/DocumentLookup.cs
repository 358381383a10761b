/*
 * Searches every cell template of a document for an element or row-flow region by name, ignoring
 * case, and can toggle the visibility of the match. Templates are scanned in list order and the
 * first hit is returned, so when two cells hold the same name, the earlier template wins.
 */
using System;

namespace LiteReport.Engine.Model
{
    /// <summary>셀 템플릿 전체에서 이름으로 개체·Row Flow를 찾습니다.</summary>
    public static class DocumentLookup
    {
        public static Element FindElement(Document document, string name)
        {
            // Returns null for a null document, a null template list or a blank name. Null
            // templates, element lists and elements are skipped rather than failing.
            if (document?.Templates == null || string.IsNullOrWhiteSpace(name)) return null;
            foreach (var tpl in document.Templates)
            {
                if (tpl?.Elements == null) continue;
                foreach (var el in tpl.Elements)
                {
                    if (el != null && string.Equals(el.Name, name, StringComparison.OrdinalIgnoreCase)) return el;
                }
            }
            return null;
        }

        public static RowFlowRegion FindRowFlow(Document document, string name)
        {
            // Same walk as FindElement but over row-flow regions, so an element and a region that
            // share a name are found independently.
            if (document?.Templates == null || string.IsNullOrWhiteSpace(name)) return null;
            foreach (var tpl in document.Templates)
            {
                if (tpl?.RowFlows == null) continue;
                foreach (var rf in tpl.RowFlows)
                {
                    if (rf != null && string.Equals(rf.Name, name, StringComparison.OrdinalIgnoreCase)) return rf;
                }
            }
            return null;
        }

        /// <summary>이름으로 개체의 표시 여부를 바꿉니다.</summary>
        public static bool SetElementVisible(Document document, string name, bool visible)
        {
            var el = FindElement(document, name);
            // An unknown name leaves the document untouched and returns false, so callers can tell
            // a missing name from a successful change.
            if (el == null) return false;
            el.Visible = visible;
            return true;
        }

        /// <summary>이름으로 Row Flow의 표시 여부를 바꿉니다.</summary>
        public static bool SetRowFlowVisible(Document document, string name, bool visible)
        {
            var rf = FindRowFlow(document, name);
            // As with elements, false means no region by that name exists in any template.
            if (rf == null) return false;
            rf.Visible = visible;
            return true;
        }
    }
}
