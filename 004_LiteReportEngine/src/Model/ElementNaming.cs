/*
 * Generates default per-type names such as Text1 or QR2 and keeps names unique within one cell
 * template, comparing them trimmed and case-insensitively. CollectUsedNames gathers the names
 * already taken, AllocateNumbered picks the smallest free numeric suffix, and MakeUnique and
 * TryFixDuplicate build on both for edits. FillEmptyNames and DeduplicateAll repair a loaded
 * document. Elements and row-flow regions share one name space per template, but different
 * templates may reuse the same names.
 */
using System;
using System.Collections.Generic;
using System.Globalization;

namespace LiteReport.Engine.Model
{
    /// <summary>개체 종류별 기본 이름(Text1, CheckBox2 …)과 셀 안에서의 중복 방지.</summary>
    public static class ElementNaming
    {
        /// <summary>편집기·스트림에서 쓰는 타입 접두어(개체 종류별).</summary>
        public static string TypePrefix(Element element)
        {
            // A null element gets the generic Object prefix. Barcodes are split by symbology, so a
            // QR code is named QR1 while other symbologies become Barcode1. Unlisted types fall
            // back to their Type enum name.
            if (element == null) return "Object";
            return element switch
            {
                TextElement => "Text",
                FieldElement => "Field",
                CheckBoxElement => "CheckBox",
                RectElement => "Rect",
                EllipseElement => "Ellipse",
                LineElement => "Line",
                ImageElement => "Image",
                BarcodeElement b => b.Symbology == BarcodeSymbology.Qr ? "QR" : "Barcode",
                _ => element.Type.ToString(),
            };
        }

        public static string TypePrefix(RowFlowRegion _) => "Table";

        /// <summary>같은 셀(탭)에 이미 쓰이는 개체 이름(대소문자 무시).</summary>
        public static HashSet<string> CollectUsedNames(CellTemplate template, string excludeId = null)
        {
            // Names are trimmed before they are added, blank names are not added, and the set
            // ignores case, so Text1 and text1 collide.
            var set = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            if (template == null) return set;
            if (template.Elements != null)
            {
                foreach (var e in template.Elements)
                {
                    if (e == null || string.IsNullOrWhiteSpace(e.Name)) continue;
                    // Skipping the item's own Id keeps an item from colliding with its own current
                    // name while it is being renamed.
                    if (excludeId != null && string.Equals(e.Id, excludeId, StringComparison.Ordinal)) continue;
                    set.Add(e.Name.Trim());
                }
            }
            if (template.RowFlows != null)
            {
                foreach (var r in template.RowFlows)
                {
                    if (r == null || string.IsNullOrWhiteSpace(r.Name)) continue;
                    if (excludeId != null && string.Equals(r.Id, excludeId, StringComparison.Ordinal)) continue;
                    set.Add(r.Name.Trim());
                }
            }
            return set;
        }

        /// <summary>접두어 + 최소 미사용 번호 → Text1 또는 CheckBox2…</summary>
        public static string AllocateNumbered(string prefix, ISet<string> used)
        {
            prefix = string.IsNullOrWhiteSpace(prefix) ? "Object" : prefix.Trim();
            // Counting starts at 1 and stops at the first free suffix, so gaps are filled first:
            // with Text1 and Text3 used, the result is Text2.
            int n = 1;
            while (used.Contains(prefix + n.ToString(CultureInfo.InvariantCulture))) n++;
            return prefix + n.ToString(CultureInfo.InvariantCulture);
        }

        public static string AllocateForNew(Element element, CellTemplate template)
        {
            // A null element passes a null Id, so nothing is excluded and the Object prefix is
            // used.
            var used = CollectUsedNames(template, element?.Id);
            return AllocateNumbered(TypePrefix(element), used);
        }

        public static string AllocateForNew(RowFlowRegion region, CellTemplate template)
        {
            var used = CollectUsedNames(template, region?.Id);
            return AllocateNumbered(TypePrefix(region), used);
        }

        /// <summary>원하는 이름이 이미 쓰이면 숫자를 붙여 고유화.</summary>
        public static string MakeUnique(string desired, string fallbackPrefix, ISet<string> used)
        {
            string t = (desired ?? string.Empty).Trim();
            // A null or blank desired name gets a fresh numbered name. A free name is returned
            // trimmed.
            if (string.IsNullOrEmpty(t)) return AllocateNumbered(fallbackPrefix, used);
            if (!used.Contains(t)) return t;

            // On a clash, trailing digits are stripped and the name is renumbered: with Text1 and
            // Text2 used, Text1 becomes Text3. An all-digit name such as 42 keeps itself as the
            // stem and gives 421.
            string stem = StripTrailingNumber(t);
            if (string.IsNullOrEmpty(stem)) stem = fallbackPrefix;
            return AllocateNumbered(stem, used);
        }

        /// <summary>
        /// 편집 확정 시: 비었으면 자동 이름, 중복이면 고유 이름으로 교체. 변경 시 true.
        /// </summary>
        public static bool TryFixDuplicate(string desired, string fallbackPrefix, ISet<string> used, out string fixedName, out string message)
        {
            // Returns true only when the name changed, together with a user-facing message. False
            // with an empty message means the trimmed name was accepted.
            string t = (desired ?? string.Empty).Trim();
            if (string.IsNullOrEmpty(t))
            {
                fixedName = AllocateNumbered(fallbackPrefix, used);
                message = "이름이 비어 있어 '" + fixedName + "'(으)로 지정했습니다.";
                return true;
            }
            if (!used.Contains(t))
            {
                fixedName = t;
                message = string.Empty;
                return false;
            }
            fixedName = MakeUnique(t, fallbackPrefix, used);
            message = "이름 '" + t + "' 이(가) 이미 있습니다. '" + fixedName + "'(으)로 바꿨습니다.";
            return true;
        }

        /// <summary>이름이 비어 있으면 타입에 맞는 Text1/CheckBox2 등으로 채웁니다(불러온 문서 보정).</summary>
        public static void FillEmptyNames(Document document)
        {
            if (document?.Templates == null) return;
            foreach (var t in document.Templates)
            {
                if (t == null) continue;
                if (t.Elements != null)
                {
                    foreach (var e in t.Elements)
                    {
                        if (e == null) continue;
                        // Names are recollected on each call and stored before the next item is
                        // processed, so two unnamed Text elements become Text1 and Text2. Existing
                        // duplicates are left as they are.
                        if (string.IsNullOrWhiteSpace(e.Name)) e.Name = AllocateForNew(e, t);
                    }
                }
                if (t.RowFlows != null)
                {
                    foreach (var r in t.RowFlows)
                    {
                        if (r == null) continue;
                        if (string.IsNullOrWhiteSpace(r.Name)) r.Name = AllocateForNew(r, t);
                    }
                }
            }
        }

        public static void DeduplicateAll(Document document)
        {
            if (document?.Templates == null) return;
            foreach (var tpl in document.Templates)
                DeduplicateExisting(tpl);
        }

        public static void DeduplicateExisting(CellTemplate template)
        {
            if (template == null) return;
            // seen grows in list order, so the first holder of a name keeps it and later
            // duplicates are renamed. For example, a blank Text element followed by one named
            // Text1 becomes Text1 then Text2.
            var seen = new HashSet<string>(StringComparer.OrdinalIgnoreCase);
            void Process(string id, string current, string prefix, Action<string> setName)
            {
                string trimmed = (current ?? string.Empty).Trim();
                if (string.IsNullOrEmpty(trimmed))
                {
                    trimmed = AllocateNumbered(prefix, seen);
                    setName(trimmed);
                    seen.Add(trimmed);
                    return;
                }
                if (seen.Add(trimmed)) return;
                string fixedName = MakeUnique(trimmed, prefix, seen);
                setName(fixedName);
                seen.Add(fixedName);
            }

            if (template.Elements != null)
            {
                foreach (var el in template.Elements)
                {
                    if (el == null) continue;
                    // 파일에 적힌 순서대로 — ZIndex 변경으로 이름이 바뀌지 않음
                    Process(el.Id, el.Name, TypePrefix(el), n => el.Name = n);
                }
            }

            // Regions are processed after all elements, so when an element and a region clash, the
            // region is the one renamed.
            if (template.RowFlows != null)
            {
                foreach (var region in template.RowFlows)
                {
                    if (region == null) continue;
                    Process(region.Id, region.Name, TypePrefix(region), n => region.Name = n);
                }
            }
        }

        /// <summary>
        /// Lazy stem followed by the trailing digit run, e.g. Chart12 splits into Chart and 12.
        /// </summary>
        private static readonly System.Text.RegularExpressions.Regex TrailingNumber =
            new System.Text.RegularExpressions.Regex(@"^(.*?)(\d+)$", System.Text.RegularExpressions.RegexOptions.CultureInvariant);

        private static string StripTrailingNumber(string name)
        {
            var m = TrailingNumber.Match(name);
            if (!m.Success) return name;
            string stem = m.Groups[1].Value;
            // Names without trailing digits, and all-digit names whose stem would be empty, come
            // back whole.
            return string.IsNullOrEmpty(stem) ? name : stem;
        }
    }
}
