namespace LiteReport.Engine.Model;

/// <summary>
/// 템플릿이 요구하는 데이터 — 디자이너·검증용(계약)
/// </summary>
public sealed class DataContract
{
    /// <summary>
    /// Scalar keys the template binds; TableColumns lists the column keys expected per table key.
    /// </summary>
    public IList<string> ValueKeys { get; set; } = new List<string>();

    public IDictionary<string, IList<string>> TableColumns { get; set; }
        = new Dictionary<string, IList<string>>();
}
