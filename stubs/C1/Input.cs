// Stands in for ComponentOne C1Input (C1.Win.C1Input): C1TextBox, C1Label, C1CheckBox and the enums their designers set.
// Own code written from the callers in 001/002; visual-style settings are plain properties that change nothing.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace C1.Win.C1Input
{
    public enum VisualStyle { Custom = 0, System = 1, Office2007Blue = 2, Office2007Silver = 3, Office2007Black = 4, Office2010Blue = 5, Office2010Silver = 6, Office2010Black = 7 }

    public enum VerticalAlignEnum { Top = 0, Middle = 1, Bottom = 2, Center = Middle }

    // The designers write CustomFormat both by name and as CType(2, ...).
    public enum FormatTypeEnum { DefaultFormat = 0, CustomFormat = 2 }

    [Flags]
    public enum FormatInfoInheritFlags { None = 0 }

    /// <summary>Display or edit format of a C1 input control.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class FormatInfo
    {
        public FormatTypeEnum FormatType { get; set; }
        public string CustomFormat { get; set; } = "";
        public string NullText { get; set; } = "";
        public FormatInfoInheritFlags Inherit { get; set; }
    }

    /// <summary>Shared value/text conversion of C1TextBox and C1Label.</summary>
    internal static class ValueText
    {
        internal static bool IsTyped(Type dataType) => dataType != null && dataType != typeof(string) && dataType != typeof(object);

        internal static bool IsNull(object value) => value == null || value is DBNull;

        /// <summary>The text shown for a value: custom-formatted when a custom format applies, NullText when the value is null.</summary>
        internal static string Format(object value, FormatTypeEnum formatType, string customFormat, FormatInfo info, string nullText)
        {
            if (IsNull(value)) return string.IsNullOrEmpty(nullText) ? info.NullText ?? "" : nullText;
            var format = !string.IsNullOrEmpty(customFormat) ? customFormat : info.CustomFormat;
            var custom = formatType == FormatTypeEnum.CustomFormat || info.FormatType == FormatTypeEnum.CustomFormat;
            if (custom && !string.IsNullOrEmpty(format) && value is IFormattable f) return f.ToString(format, CultureInfo.CurrentCulture);
            return System.Convert.ToString(value, CultureInfo.CurrentCulture);
        }

        /// <summary>Converts a value or a typed-in text to dataType; DBNull when it is empty or does not convert.</summary>
        internal static object Convert(object value, Type dataType)
        {
            if (!IsTyped(dataType)) return IsNull(value) ? value : System.Convert.ToString(value, CultureInfo.CurrentCulture);
            if (IsNull(value)) return DBNull.Value;
            if (dataType.IsInstanceOfType(value)) return value;
            try
            {
                if (value is string s)
                {
                    s = s.Trim();
                    if (s.Length == 0) return DBNull.Value;
                    if (dataType == typeof(DateTime)) return DateTime.Parse(s, CultureInfo.CurrentCulture);
                    value = decimal.Parse(s, NumberStyles.Any, CultureInfo.CurrentCulture);
                }
                return System.Convert.ChangeType(value, dataType, CultureInfo.CurrentCulture);
            }
            catch (Exception ex) when (ex is FormatException || ex is InvalidCastException || ex is OverflowException)
            {
                return DBNull.Value;
            }
        }
    }

    /// <summary>A TextBox whose Value is typed by DataType and shown through its format.</summary>
    public class C1TextBox : TextBox, ISupportInitialize
    {
        private Type dataType = typeof(string);

        public Type DataType
        {
            get => dataType;
            set { dataType = value ?? typeof(string); }
        }

        public FormatTypeEnum FormatType { get; set; }
        public string CustomFormat { get; set; } = "";
        public FormatInfo DisplayFormat { get; } = new FormatInfo();
        public FormatInfo EditFormat { get; } = new FormatInfo();

        /// <summary>Shown when a typed Value is null (string boxes keep their empty text).</summary>
        public string NullText { get; set; } = "";

        public bool DateTimeInput { get; set; }
        public bool TrimStart { get; set; }
        public VerticalAlignEnum VerticalAlign { get; set; }
        public VisualStyle VisualStyle { get; set; }
        public VisualStyle VisualStyleBaseStyle { get; set; }

        /// <summary>The text converted to DataType (DBNull when empty or not convertible); setting it shows the formatted value.</summary>
        [Bindable(true)]
        public object Value
        {
            get
            {
                if (!ValueText.IsTyped(dataType)) return Text;
                var v = ValueText.Convert(Text, dataType);
                return ValueText.IsNull(v) ? ValueText.Convert(NullText, dataType) : v;
            }
            set { Text = Show(ValueText.Convert(value, dataType)); }
        }

        private string Show(object value)
        {
            if (!ValueText.IsTyped(dataType)) return ValueText.IsNull(value) ? "" : (string)value;
            return ValueText.Format(value, FormatType, CustomFormat, DisplayFormat, NullText);
        }

        protected override void OnLeave(EventArgs e)
        {
            if (ValueText.IsTyped(dataType)) Text = Show(Value);
            base.OnLeave(e);
        }

        public void BeginInit() { }

        public void EndInit()
        {
            if (ValueText.IsTyped(dataType) && Text.Length == 0) Text = Show(DBNull.Value);
        }
    }

    /// <summary>A Label that shows its (data-bindable) Value through its format.</summary>
    public class C1Label : Label, ISupportInitialize
    {
        private object value;

        public event EventHandler ValueChanged;

        public Type DataType { get; set; } = typeof(string);
        public FormatTypeEnum FormatType { get; set; }
        public string CustomFormat { get; set; } = "";
        public FormatInfo FormatInfo { get; } = new FormatInfo();
        public string NullText { get; set; } = "";
        public Color BorderColor { get; set; }

        [Bindable(true)]
        public object Value
        {
            get => value;
            set
            {
                this.value = ValueText.Convert(value, DataType);
                Text = ValueText.Format(this.value, FormatType, CustomFormat, FormatInfo, NullText);
                ValueChanged?.Invoke(this, EventArgs.Empty);
            }
        }

        public void BeginInit() { }

        public void EndInit()
        {
            if (value == null) Text = ValueText.Format(null, FormatType, CustomFormat, FormatInfo, NullText);
        }
    }

    /// <summary>A CheckBox with an object Value (checked state).</summary>
    public class C1CheckBox : CheckBox, ISupportInitialize
    {
        public Color BorderColor { get; set; }
        public BorderStyle BorderStyle { get; set; }
        public VisualStyle VisualStyleBaseStyle { get; set; }

        [Bindable(true)]
        public object Value
        {
            get => Checked;
            set { Checked = ToBoolean(value); }
        }

        private static bool ToBoolean(object value)
        {
            switch (value)
            {
                case null:
                case DBNull _:
                    return false;
                case string s:
                    return bool.TryParse(s, out var b) ? b : decimal.TryParse(s, out var d) && d != 0;
                default:
                    return Convert.ToBoolean(value, CultureInfo.InvariantCulture);
            }
        }

        public void BeginInit() { }
        public void EndInit() { }
    }
}
