/*
 * Reads and writes report documents and clipboard payloads as JSON through one shared set of
 * serializer options. Loading a document goes through EnsureDefaults, which supplies a missing
 * page, grid, templates, resources and collections and fills empty element names, and then through
 * deduplication of names. Document errors surface as exceptions, while the clipboard path reports
 * bad input by returning false.
 */
using System;
using System.IO;
using System.Text;
using System.Text.Json;
using System.Text.Json.Serialization;
using LiteReport.Engine.Model;

namespace LiteReport.Engine.Serialization
{
    public static class DocumentSerializer
    {
        public const string FileExtension = ".lrd";
        public const string ClipboardFormatId = "LiteReport.Clipboard/1";

        /// <summary>
        /// Built once and shared; the converter is added inside CreateOptions because
        /// System.Text.Json options become read-only after their first use.
        /// </summary>
        private static readonly JsonSerializerOptions Options = CreateOptions();

        private static JsonSerializerOptions CreateOptions()
        {
            // Names are written in camelCase but matched case-insensitively on read, nulls are
            // omitted on write, and comments and trailing commas are accepted on read.
            JsonSerializerOptions options = new JsonSerializerOptions
            {
                WriteIndented = true,
                PropertyNamingPolicy = JsonNamingPolicy.CamelCase,
                PropertyNameCaseInsensitive = true,
                DefaultIgnoreCondition = JsonIgnoreCondition.WhenWritingNull,
                ReadCommentHandling = JsonCommentHandling.Skip,
                AllowTrailingCommas = true
            };

            // Enums are written as camelCase strings, and the true flag also accepts integer
            // values on read.
            options.Converters.Add(new JsonStringEnumConverter(JsonNamingPolicy.CamelCase, true));
            return options;
        }

        public static string ToJson(Document document)
        {
            if (document == null)
            {
                throw new ArgumentNullException("document");
            }

            return JsonSerializer.Serialize(document, Options);
        }

        public static Document FromJson(string json)
        {
            if (string.IsNullOrWhiteSpace(json))
            {
                throw new ArgumentException("JSON이 비어 있습니다.", "json");
            }

            // Malformed JSON throws JsonException out of this method; a literal null yields null
            // and is turned into the exception below.
            Document doc = JsonSerializer.Deserialize<Document>(json, Options);
            if (doc == null)
            {
                throw new InvalidOperationException("Document JSON을 해석하지 못했습니다.");
            }

            // Defaults run first so the collections exist before names are deduplicated.
            EnsureDefaults(doc);
            ElementNaming.DeduplicateAll(doc);
            return doc;
        }

        public static void Save(string path, Document document)
        {
            if (string.IsNullOrWhiteSpace(path))
            {
                throw new ArgumentException("경로가 비어 있습니다.", "path");
            }

            string directory = Path.GetDirectoryName(path);
            // A bare file name has no directory part, so nothing is created for it.
            if (!string.IsNullOrEmpty(directory))
            {
                Directory.CreateDirectory(directory);
            }

            string json = ToJson(document);
            // The encoding writes UTF-8 without a byte order mark.
            File.WriteAllText(path, json, new UTF8Encoding(false));
        }

        public static Document Load(string path)
        {
            if (string.IsNullOrWhiteSpace(path))
            {
                throw new ArgumentException("경로가 비어 있습니다.", "path");
            }

            if (!File.Exists(path))
            {
                throw new FileNotFoundException("리포트 파일을 찾을 수 없습니다.", path);
            }

            // A byte order mark, if present, is still recognised when reading.
            string json = File.ReadAllText(path, Encoding.UTF8);
            return FromJson(json);
        }

        public static void EnsureDefaults(Document doc)
        {
            if (doc == null)
            {
                return;
            }

            if (doc.Page == null)
            {
                // A missing page becomes A4 portrait, and a missing grid becomes
                // GridSetup.Single().
                doc.Page = PageSetup.CreateA4(PageOrientation.Portrait);
            }

            if (doc.Grid == null)
            {
                doc.Grid = GridSetup.Single();
            }

            if (doc.Templates == null)
            {
                doc.Templates = new System.Collections.Generic.List<CellTemplate>();
            }

            // An empty list also gets one blank template, so a loaded document always has at least
            // one cell template.
            if (doc.Templates.Count == 0)
            {
                doc.Templates.Add(new CellTemplate());
            }

            if (doc.Resources == null)
            {
                doc.Resources = new System.Collections.Generic.Dictionary<string, EmbeddedResource>(System.StringComparer.Ordinal);
            }

            foreach (CellTemplate cell in doc.Templates)
            {
                if (cell.Elements == null)
                {
                    cell.Elements = new System.Collections.Generic.List<Element>();
                }

                if (cell.RowFlows == null)
                {
                    cell.RowFlows = new System.Collections.Generic.List<RowFlowRegion>();
                }

                foreach (RowFlowRegion region in cell.RowFlows)
                {
                    region.EnsureColumns();
                }
            }

            ElementNaming.FillEmptyNames(doc);
        }

        public static string ToClipboardJson(DesignClipboardPayload payload)
        {
            if (payload == null)
            {
                throw new ArgumentNullException("payload");
            }

            // The caller's payload is mutated: its Format is overwritten with the current id, so
            // any value it held is ignored.
            payload.Format = ClipboardFormatId;
            return JsonSerializer.Serialize(payload, Options);
        }

        public static bool TryFromClipboardJson(string json, out DesignClipboardPayload payload)
        {
            payload = null;
            if (string.IsNullOrWhiteSpace(json))
            {
                return false;
            }

            // Only JsonException is caught; other exceptions from deserialization propagate.
            try
            {
                DesignClipboardPayload parsed = JsonSerializer.Deserialize<DesignClipboardPayload>(json, Options);
                if (parsed == null)
                {
                    return false;
                }

                // An exact ordinal match is required, so a different id, or one differing only in
                // case, returns false.
                if (!string.Equals(parsed.Format, ClipboardFormatId, StringComparison.Ordinal))
                {
                    return false;
                }

                if (parsed.Elements == null)
                {
                    parsed.Elements = new System.Collections.Generic.List<Element>();
                }

                if (parsed.RowFlows == null)
                {
                    parsed.RowFlows = new System.Collections.Generic.List<RowFlowRegion>();
                }

                if (parsed.Resources == null)
                {
                    parsed.Resources = new System.Collections.Generic.Dictionary<string, EmbeddedResource>(System.StringComparer.Ordinal);
                }

                foreach (RowFlowRegion region in parsed.RowFlows)
                {
                    // Null entries in the list are left in place and skipped.
                    if (region != null)
                    {
                        region.EnsureColumns();
                    }
                }

                payload = parsed;
                return true;
            }
            catch (JsonException)
            {
                return false;
            }
        }
    }
}
