' Reads the update manifest, reads and writes the one-line local version file, and orders version
' strings. ParseJson takes each field by plain text search rather than a JSON parser, and it
' rejects manifests without version or url. CompareVersions normalizes both sides to four numeric
' parts and compares them as System.Version. It falls back to a case-insensitive ordinal string
' compare. WriteLocalVersion writes a trimmed value plus a newline, which ReadLocalVersion trims
' back to the same value.
Imports System.IO
Imports System.Text

Namespace Core
''' <summary>
''' manifest.json 파서 + version.txt 읽기/쓰기 + 버전 비교.
''' </summary>
Public NotInheritable Class UpdateManifest
    Public Property Product As String
    Public Property Version As String
    Public Property Url As String
    Public Property Sha256 As String
    Public Property MinVersion As String

    ''' <summary>간단 파서(문자열 검색 방식 — 필드 순서 무관).</summary>
    Public Shared Function ParseJson(jsonText As String) As UpdateManifest
        If String.IsNullOrWhiteSpace(jsonText) Then Throw New InvalidOperationException("manifest 본문이 비어 있습니다.")
        Dim m = New UpdateManifest With {
            .Product = ReadJsonString(jsonText, "product"),
            .Version = ReadJsonString(jsonText, "version"),
            .Url = ReadJsonString(jsonText, "url"),
            .Sha256 = ReadJsonString(jsonText, "sha256"),
            .MinVersion = ReadJsonString(jsonText, "minVersion")
        }
        ' Only version and url are required; product, sha256 and minVersion may come back as empty
        ' strings.
        If String.IsNullOrWhiteSpace(m.Version) Then Throw New InvalidOperationException("manifest에 version 이 없습니다.")
        If String.IsNullOrWhiteSpace(m.Url) Then Throw New InvalidOperationException("manifest에 url 이 없습니다.")
        Return m
    End Function

    Public Shared Function ReadLocalVersion(versionFilePath As String) As String
        ' A missing path or file yields "", which CompareVersions ranks older than any non-empty
        ' remote version.
        If String.IsNullOrWhiteSpace(versionFilePath) OrElse Not File.Exists(versionFilePath) Then Return ""
        Dim text = File.ReadAllText(versionFilePath, Encoding.UTF8).Trim()
        ' Only the first line counts, so trailing notes in the file are ignored.
        Dim nl = text.IndexOfAny({ChrW(13), ChrW(10)})
        If nl >= 0 Then text = text.Substring(0, nl).Trim()
        Return text
    End Function

    ''' <summary>설치 성공 후 version.txt 갱신.</summary>
    Public Shared Sub WriteLocalVersion(versionFilePath As String, version As String)
        Dim dir = Path.GetDirectoryName(versionFilePath)
        If Not String.IsNullOrEmpty(dir) AndAlso Not Directory.Exists(dir) Then Directory.CreateDirectory(dir)
        File.WriteAllText(versionFilePath, (If(version, "")).Trim() & Environment.NewLine, Encoding.UTF8)
    End Sub

    ''' <summary>-1: local&lt;remote, 0: 동일, 1: local&gt;remote.</summary>
    Public Shared Function CompareVersions(localVersion As String, remoteVersion As String) As Integer
        Dim a = (If(localVersion, "")).Trim()
        Dim b = (If(remoteVersion, "")).Trim()
        ' Empty sides are ordered before parsing: "" vs "" is 0, "" vs "1.0" is -1, "1.0" vs "" is
        ' 1.
        If a.Length = 0 AndAlso b.Length = 0 Then Return 0
        If a.Length = 0 Then Return -1
        If b.Length = 0 Then Return 1
        Dim va As System.Version = Nothing, vb As System.Version = Nothing
        If System.Version.TryParse(NormalizeVersion(a), va) AndAlso System.Version.TryParse(NormalizeVersion(b), vb) Then
            Return va.CompareTo(vb)
        End If
        ' Reached when a normalized part is negative, such as "-1", since Version.TryParse rejects
        ' negative components.
        Return String.Compare(a, b, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Shared Function NormalizeVersion(raw As String) As String
        Dim parts = raw.Split("."c)
        Dim arr = New List(Of String)()
        For Each p In parts
            Dim n As Integer
            ' Non-numeric or overflowing parts become 0, so "1.2.beta" compares equal to "1.2".
            If Integer.TryParse(p, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture, n) Then
                arr.Add(n.ToString(Globalization.CultureInfo.InvariantCulture))
            Else
                arr.Add("0")
            End If
        Next
        While arr.Count < 4
            arr.Add("0")
        End While
        ' Take(4) drops parts beyond the fourth, so "1.2.3.4.5" compares as 1.2.3.4.
        Return String.Join(".", arr.Take(4))
    End Function

    ''' <summary>
    ''' Finds the first case-insensitive match of the quoted key, then the next colon, then returns
    ''' the trimmed text between the next two double quotes; any step that fails yields "".
    ''' </summary>
    Private Shared Function ReadJsonString(json As String, key As String) As String
        ' Including the quotes in the pattern keeps "version" from matching inside "minVersion".
        Dim pattern = """" & key & """"
        Dim idx = json.IndexOf(pattern, StringComparison.OrdinalIgnoreCase)
        If idx < 0 Then Return ""
        Dim colon = json.IndexOf(":"c, idx + pattern.Length)
        If colon < 0 Then Return ""
        Dim q1 = json.IndexOf(""""c, colon + 1)
        If q1 < 0 Then Return ""
        Dim q2 = json.IndexOf(""""c, q1 + 1)
        If q2 < 0 Then Return ""
        Return json.Substring(q1 + 1, q2 - q1 - 1).Trim()
    End Function

End Class
End Namespace
