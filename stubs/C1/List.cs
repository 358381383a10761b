// Stands in for ComponentOne C1List (C1.Win.C1List): the C1Combo drop-down list used by 001.
// Own code written from the callers: a ComboBox bound through DataSource/ValueMember/DisplayMember that shows the
// display member only; layout and designer settings (splits, dividers, PropBag, ...) are plain properties.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace C1.Win.C1List
{
    public enum ComboStyleEnum { DropdownCombo = 0, SimpleCombo = 1, DropdownList = 2 }

    public enum LineStyleEnum { None = 0, Single = 1 }

    public class GridLines
    {
        public LineStyleEnum Style { get; set; }
    }

    public class C1DisplayColumn
    {
        public bool Visible { get; set; } = true;
        public int Width { get; set; }
    }

    public class C1DisplayColumnCollection
    {
        private readonly Dictionary<string, C1DisplayColumn> columns = new Dictionary<string, C1DisplayColumn>(StringComparer.OrdinalIgnoreCase);

        public C1DisplayColumn this[string name]
        {
            get
            {
                if (!columns.TryGetValue(name, out var c)) columns[name] = c = new C1DisplayColumn();
                return c;
            }
        }
    }

    public class Split
    {
        public C1DisplayColumnCollection DisplayColumns { get; } = new C1DisplayColumnCollection();
    }

    /// <summary>
    /// Only a single split exists here, and any index other than 0 throws
    /// ArgumentOutOfRangeException, whereas a C1List can hold several splits.
    /// </summary>
    public class SplitCollection
    {
        private readonly Split split = new Split();

        /// <summary>The list has one split.</summary>
        public Split this[int index] => index == 0 ? split : throw new ArgumentOutOfRangeException(nameof(index));
    }

    public class C1Combo : ComboBox, ISupportInitialize
    {
        private ComboStyleEnum comboStyle;

        public C1Combo()
        {
            ComboStyle = ComboStyleEnum.DropdownCombo;
        }

        public ComboStyleEnum ComboStyle
        {
            get => comboStyle;
            set
            {
                comboStyle = value;
                DropDownStyle = value == ComboStyleEnum.DropdownList ? ComboBoxStyle.DropDownList
                    : value == ComboStyleEnum.SimpleCombo ? ComboBoxStyle.Simple : ComboBoxStyle.DropDown;
            }
        }

        public SplitCollection Splits { get; } = new SplitCollection();
        public bool ColumnHeaders { get; set; } = true;
        public char AddItemSeparator { get; set; } = ';';
        public bool AllowColSelect { get; set; }
        public string Caption { get; set; } = "";
        public CharacterCasing CharacterCasing { get; set; }
        public Color DeadAreaBackColor { get; set; }
        public Color EditorBackColor { get; set; }
        public Font EditorFont { get; set; }
        public Color EditorForeColor { get; set; }
        public List<Image> Images { get; } = new List<Image>();
        public long MatchEntryTimeout { get; set; }
        public Cursor MouseCursor { get; set; }
        public string PropBag { get; set; } = "";
        public GridLines RowDivider { get; } = new GridLines();
        public Color RowSubDividerColor { get; set; }

        /// <summary>The ValueMember of the selected item; setting it selects the item whose value has the same text.</summary>
        public new object SelectedValue
        {
            get => base.SelectedValue;
            set
            {
                var wanted = Convert.ToString(value, CultureInfo.InvariantCulture);
                for (var i = 0; i < Items.Count; i++)
                {
                    if (Convert.ToString(FilterItemOnProperty(Items[i], ValueMember), CultureInfo.InvariantCulture) == wanted)
                    {
                        SelectedIndex = i;
                        return;
                    }
                }
                SelectedIndex = -1;
            }
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
