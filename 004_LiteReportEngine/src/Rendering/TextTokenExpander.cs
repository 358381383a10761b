/*
 * Prepares literal text for output: escaped or CRLF line breaks become \n, and {Page} and
 * {PageCount} are replaced with the given numbers. Other braced text is left exactly as written.
 */
using System;
using System.Globalization;
using System.Text;

namespace LiteReport.Engine.Rendering
{
    /// <summary>
    /// 문구에서 토큰만 치환합니다. 데이터바인딩으로 추가 컬럼 조회하지 않습니다.
    /// {Page} : 현재 내보내기 페이지(1부터)
    /// {PageCount} : 전체 페이지 수
    /// </summary>
    public static class TextTokenExpander
    {
        /// <summary>문자 그대로 적힌 \r\n, \n 과 CRLF를 줄바꿈(\n)으로 바꿉니다.</summary>
        public static string UnescapeNewlines(string text)
        {
            if (text == null || text.Length == 0) return string.Empty;
            // The escaped \r\n pair is replaced before the lone \n escape, otherwise a stray \r
            // escape would remain. Null or empty input gives an empty string.
            return text.Replace("\\r\\n", "\n").Replace("\\n", "\n").Replace("\r\n", "\n");
        }

        public static string Expand(string text, int page, int pageCount)
        {
            text = UnescapeNewlines(text);
            if (text.Length == 0) return string.Empty;
            if (text.IndexOf('{') < 0) return text;
            // Values below 1 are raised to 1, so page 0 prints as 1.
            if (page < 1) page = 1;
            if (pageCount < 1) pageCount = 1;

            var sb = new StringBuilder(text.Length + 8);
            int i = 0;
            while (i < text.Length)
            {
                char c = text[i];
                if (c != '{') { sb.Append(c); i++; continue; }
                int end = text.IndexOf('}', i + 1);
                // An opening brace with no closing brace copies the rest of the text unchanged and
                // stops.
                if (end < 0)
                {
                    sb.Append(text, i, text.Length - i);
                    break;
                }
                // Names are trimmed and compared ignoring case, so { page } and {PAGE} both
                // expand. Unknown names such as {Total} are copied with their braces.
                string name = text.Substring(i + 1, end - i - 1).Trim();
                if (IsToken(name, "Page"))
                    sb.Append(page.ToString(CultureInfo.InvariantCulture));
                else if (IsToken(name, "PageCount"))
                    sb.Append(pageCount.ToString(CultureInfo.InvariantCulture));
                else
                    sb.Append(text, i, end - i + 1);
                i = end + 1;
            }
            return sb.ToString();
        }

        private static bool IsToken(string name, string expected)
        {
            return string.Equals(name, expected, StringComparison.OrdinalIgnoreCase);
        }
    }
}
