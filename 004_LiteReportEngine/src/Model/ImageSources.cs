/*
 * Resolves and maintains ImageElement.Source strings, which take one of two forms: a "res:{id}"
 * reference to a Base64 entry in Document.Resources, or a plain disk path. EmbedFile copies a file
 * into a new resource under a fresh GUID key and returns its reference; EmbedExternalPaths does
 * this for every path-based image element that still exists on disk. PruneUnused then removes
 * entries that no image element references, so it belongs after embedding or edits. TryGetBytes
 * and GetDisplayName accept either form, trying the resource first and falling back to the path.
 * The prefix test ignores case, while resource ids are matched exactly.
 */
namespace LiteReport.Engine.Model;

/// <summary>
/// <see cref="ImageElement.Source"/>에 넣는 식별 문자열 규칙입니다.
/// </summary>
public static class ImageSources
{
    /// <summary>JSON에 저장되는 임베드 이미지 참조 접두어입니다.</summary>
    public const string ResourcePrefix = "res:";

    /// <summary>주어진 소스가 임베드 참조인지 판별합니다.</summary>
    public static bool IsResourceRef(string? source) =>
        !string.IsNullOrWhiteSpace(source)
        && source!.StartsWith(ResourcePrefix, StringComparison.OrdinalIgnoreCase);

    /// <summary>리소스 id로 <see cref="ImageElement.Source"/> 문자열을 만듭니다.</summary>
    public static string MakeResourceRef(string resourceId)
    {
        // A blank id would give a reference such as "res:" that TryParseResourceId rejects, so it
        // is refused here.
        if (string.IsNullOrWhiteSpace(resourceId))
            throw new ArgumentException("리소스 id가 비어 있습니다.", nameof(resourceId));

        // Trimming mirrors the trim in TryParseResourceId, so " abc " becomes "res:abc" and parses
        // back to "abc".
        return ResourcePrefix + resourceId.Trim();
    }

    /// <summary>임베드 참조에서 리소스 id를 꺼냅니다. 실패 시 false.</summary>
    public static bool TryParseResourceId(string? source, out string resourceId)
    {
        // The out value must be set on every path; failures leave it empty.
        resourceId = string.Empty;
        // Rejects null, blank and unprefixed strings such as a file path.
        if (!IsResourceRef(source)) return false;

        // Drops the four-character prefix whatever its case, so "RES: abc" yields "abc".
        string rest = source!.Substring(ResourcePrefix.Length).Trim();
        // A bare "res:" (or one followed only by spaces) has no id and is not a reference.
        if (rest.Length == 0) return false;

        resourceId = rest;
        return true;
    }

    /// <summary>
    /// 문서·Source로 이미지 원본 바이트를 가져옵니다. 실패하면 null.
    /// </summary>
    public static byte[]? TryGetBytes(Document? document, string? source)
    {
        // Blank sources return null without touching the disk.
        if (string.IsNullOrWhiteSpace(source)) return null;

        if (TryParseResourceId(source, out string id))
        {
            // All four conditions must hold; a missing dictionary, key, entry or data falls
            // through to the file check below using the whole "res:..." string as a path.
            if (document?.Resources != null &&
                document.Resources.TryGetValue(id, out EmbeddedResource? resource) &&
                resource != null &&
                !string.IsNullOrWhiteSpace(resource.DataBase64))
            {
                try
                {
                    // Convert.FromBase64String throws FormatException for malformed Base64.
                    return Convert.FromBase64String(resource.DataBase64);
                }
                catch (FormatException)
                {
                    // Unlike a missing entry, corrupt data returns null directly without trying
                    // the path fallback.
                    return null;
                }
            }
        }

        // 하위 호환: 예전에는 Source에 파일 경로를 직접 넣었습니다.
        try
        {
            // An I/O failure (for example the file disappearing or being locked after the Exists
            // check) or a permission denial yields null; other exceptions still propagate.
            if (System.IO.File.Exists(source))
                return System.IO.File.ReadAllBytes(source);
        }
        catch (System.IO.IOException)
        {
        }
        catch (UnauthorizedAccessException)
        {
        }

        return null;
    }

    /// <summary>
    /// 속성 화면 등에서 보여줄 짧은 표시 문자열입니다.
    /// </summary>
    public static string GetDisplayName(Document? document, string? source)
    {
        // The file name recorded when the image was embedded takes priority.
        if (TryParseResourceId(source, out string id))
        {
            if (document?.Resources != null &&
                document.Resources.TryGetValue(id, out EmbeddedResource? resource) &&
                resource != null &&
                !string.IsNullOrWhiteSpace(resource.FileName))
            {
                return resource.FileName!;
            }
        }

        // Checked after the resource branch, which cannot match a blank string anyway.
        if (string.IsNullOrWhiteSpace(source))
            return "(없음)";

        // A reference whose entry or file name is missing shows "(임베드)" instead of the raw
        // "res:id".
        if (IsResourceRef(source))
            return "(임베드)";

        try
        {
            // For a path, only the last segment is shown, e.g. "C:\img\logo.png" gives "logo.png".
            return System.IO.Path.GetFileName(source);
        }
        catch (ArgumentException)
        {
            // Shows the raw string if the path cannot be parsed.
            return source!;
        }
    }

    /// <summary>
    /// 디스크의 이미지를 문서에 담고 새 <c>res:{id}</c> 값을 돌려줍니다.
    /// </summary>
    public static string EmbedFile(Document document, string filePath)
    {
        // All checks come before Resources is created, so invalid input leaves the document
        // untouched.
        if (document == null)
            throw new ArgumentNullException(nameof(document));
        if (string.IsNullOrWhiteSpace(filePath))
            throw new ArgumentException("경로가 비어 있습니다.", nameof(filePath));
        if (!System.IO.File.Exists(filePath))
            throw new System.IO.FileNotFoundException("이미지 파일을 찾을 수 없습니다.", filePath);

        // An existing dictionary is kept with its own comparer; a new one compares keys ordinally.
        document.Resources ??= new Dictionary<string, EmbeddedResource>(StringComparer.Ordinal);

        // A new key on every call, so embedding the same file twice stores two separate copies.
        string id = Guid.NewGuid().ToString("N");
        // The whole file is held in memory; Base64 then grows it by about a third (4 characters
        // per 3 bytes).
        byte[] bytes = System.IO.File.ReadAllBytes(filePath);
        // The type comes from the extension alone, not from the file contents.
        string contentType = GuessContentType(filePath);

        document.Resources[id] = new EmbeddedResource
        {
            ContentType = contentType,
            FileName = System.IO.Path.GetFileName(filePath),
            DataBase64 = Convert.ToBase64String(bytes)
        };

        // The GUID text contains no spaces, so the trim in MakeResourceRef changes nothing.
        return MakeResourceRef(id);
    }

    /// <summary>
    /// Source가 실제 파일 경로인 ImageElement에 대해 임베드된 <c>res:id</c> 형태로 바꿉니다.
    /// 하위 호환용 일괄 가져오기 시 사용합니다.
    /// </summary>
    /// <returns>임베드로 바뀐 요소 수입니다.</returns>
    public static int EmbedExternalPaths(Document document)
    {
        // A null document or no templates returns 0 without creating Resources.
        if (document?.Templates == null) return 0;

        document.Resources ??= new Dictionary<string, EmbeddedResource>(StringComparer.Ordinal);

        int n = 0;
        foreach (CellTemplate? template in document.Templates)
        {
            if (template?.Elements == null) continue;

            foreach (Element? element in template.Elements)
            {
                if (element is not ImageElement img) continue;
                if (string.IsNullOrWhiteSpace(img.Source)) continue;
                // Already-embedded images are left as they are.
                if (IsResourceRef(img.Source)) continue;
                // Missing files keep their path, so EmbedFile's FileNotFoundException is never
                // reached from here.
                if (!System.IO.File.Exists(img.Source)) continue;

                // Only a property of the element changes, not the Elements collection, so the
                // enumeration stays valid.
                img.Source = EmbedFile(document, img.Source);
                n++;
            }
        }

        return n;
    }

    /// <summary>
    /// 어떤 요소에서도 참조하지 않는 Resources 항목을 지워 파일이 과도하게 커지지 않게 합니다.
    /// </summary>
    /// <returns>제거한 개수입니다.</returns>
    public static int PruneUnused(Document document)
    {
        if (document?.Resources == null || document.Resources.Count == 0) return 0;

        var referenced = new HashSet<string>(StringComparer.Ordinal);
        // If Templates is null, nothing is recorded as referenced and every resource is removed
        // below.
        if (document.Templates != null)
        {
            foreach (CellTemplate? template in document.Templates)
            {
                if (template?.Elements == null) continue;

                foreach (Element? element in template.Elements)
                {
                    if (element is not ImageElement img) continue;
                    // Only image element sources keep a resource; matching is ordinal, so
                    // "res:ABC" does not keep a key "abc".
                    if (TryParseResourceId(img.Source, out string id))
                        referenced.Add(id);
                }
            }
        }

        // Keys are collected first because removing from a Dictionary while enumerating its Keys
        // throws InvalidOperationException.
        var stale = new List<string>();
        foreach (string key in document.Resources.Keys)
        {
            if (!referenced.Contains(key))
                stale.Add(key);
        }

        foreach (string key in stale)
            document.Resources.Remove(key);

        return stale.Count;
    }

    /// <summary>파일 확장자로 대략적인 MIME타입을 정합니다.</summary>
    public static string GuessContentType(string filePath)
    {
        // GetExtension keeps the leading dot and returns "" when there is no extension;
        // lower-casing lets ".PNG" match.
        string? ext = System.IO.Path.GetExtension(filePath)?.ToLowerInvariant();
        // Unknown extensions get the same generic type that EmbeddedResource uses by default.
        return ext switch
        {
            ".png" => "image/png",
            ".jpg" or ".jpeg" => "image/jpeg",
            ".gif" => "image/gif",
            ".bmp" => "image/bmp",
            ".tif" or ".tiff" => "image/tiff",
            ".webp" => "image/webp",
            _ => "application/octet-stream"
        };
    }
}
