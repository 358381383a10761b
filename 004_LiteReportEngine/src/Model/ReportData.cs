using System.Data;

namespace LiteReport.Engine.Model;

/// <summary>
/// 리포트에 바인딩할 런타임 값
/// </summary>
public sealed class ReportData
{
    public IDictionary<string, object?> Values { get; set; } = new Dictionary<string, object?>();

    public IDictionary<string, IList<IDictionary<string, object?>>> Tables { get; set; }
        = new Dictionary<string, IList<IDictionary<string, object?>>>();

    public void SetValue(string key, object? value)
    {
        // Overwrites an existing value, so repeated calls keep the last one.
        Values[key] = value;
    }

    public bool TryGetValue(string key, out object? value)
    {
        return Values.TryGetValue(key, out value);
    }

    public void SetTable(string tableKey, IList<IDictionary<string, object?>> rows)
    {
        // Replaces any rows already stored under the same key; the list is stored as given.
        Tables[tableKey] = rows;
    }

    /// <summary>
    /// <see cref="DataTable"/>을 열 이름 그대로 행 목록으로 등록합니다.
    /// </summary>
    public void SetTable(string tableKey, DataTable table)
    {
        SetTable(tableKey, table, null);
    }

    /// <summary>
    /// <see cref="DataTable"/>을 <see cref="IList{T}"/> 행 목록으로 등록합니다.
    /// </summary>
    /// <param name="tableKey">렌더에서 쓰는 테이블 키(<see cref="RowFlowRegion.TableKey"/>).</param>
    /// <param name="table">소스. <paramref name="columnMap"/>으로 열 이름을 덮어쓸 수 있습니다.</param>
    /// <param name="columnMap">
    /// <c>DataColumn.ColumnName → 결과 키</c>. null·빈문자면 DataTable 열 이름과 같은 키를 씁니다.
    /// </param>
    public void SetTable(string tableKey, DataTable table, IDictionary<string, string?>? columnMap)
    {
        // An empty key is refused here because a row list stored under it could never be matched
        // by a region.
        if (string.IsNullOrEmpty(tableKey))
        {
            throw new ArgumentException("tableKey가 비었습니다.", nameof(tableKey));
        }

        if (table == null)
        {
            throw new ArgumentNullException(nameof(table));
        }

        var rows = ToRowList(table, columnMap);
        SetTable(tableKey, rows);
    }

    /// <summary>
    /// <see cref="DataSet"/> 안 <b><see cref="DataTable.TableName"/>이 이미 <c>RowFlowRegion.TableKey</c>와
    /// 일치</b>할 때만 이 메서드를 사용합니다. 표시용 별칭 품명으로 옮기려면
    /// <see cref="SetTable(string,DataTable,IDictionary{string,string?})"/>를 쓰세요.
    /// </summary>
    public void SetTables(DataSet dataSet)
    {
        if (dataSet == null)
        {
            throw new ArgumentNullException(nameof(dataSet));
        }

        // Tables without a name are skipped because the name becomes the lookup key; a duplicate
        // name replaces the earlier rows.
        foreach (DataTable table in dataSet.Tables)
        {
            if (table == null || string.IsNullOrEmpty(table.TableName))
            {
                continue;
            }

            SetTable(table.TableName, table, null);
        }
    }

    public bool TryGetTable(string tableKey, out IList<IDictionary<string, object?>> rows)
    {
        return Tables.TryGetValue(tableKey, out rows);
    }

    /// <summary>
    /// <see cref="DataTable"/>의 <b>현재 DataRow</b>만 읽어 행 목록으로 만듭니다(삭제 상태의 행은 제외).
    /// </summary>
    /// <param name="columnMap">열 이름을 바꿀 때. null·빈문자면 DataTable 열 이름 그대로.</param>
    public static IList<IDictionary<string, object?>> ToRowList(
        DataTable table,
        IDictionary<string, string?>? columnMap = null)
    {
        if (table == null)
        {
            throw new ArgumentNullException(nameof(table));
        }

        // Capacity is preset from the row count to avoid regrowth on large tables.
        var list = new List<IDictionary<string, object?>>(table.Rows.Count);
        foreach (DataRow row in table.Rows)
        {
            if (row.RowState == DataRowState.Deleted)
            {
                continue;
            }
            // One dictionary per row; if columnMap maps two columns to the same key, the later
            // column overwrites the earlier.
            var dict = new Dictionary<string, object?>(table.Columns.Count);
            foreach (DataColumn column in table.Columns)
            {
                var key = column.ColumnName;
                // An empty or null mapped name falls back to the original column name instead of
                // producing an empty key.
                if (columnMap != null
                    && columnMap.TryGetValue(key, out var mapped)
                    && !string.IsNullOrEmpty(mapped))
                {
                    key = mapped;
                }

                var cell = row[column];
                // DBNull becomes null so bindings see one empty value instead of a database
                // marker.
                dict[key] = cell == DBNull.Value ? null : cell;
            }

            list.Add(dict);
        }

        return list;
    }
}
