// Stand-in for the ComponentOne input controls (C1.Win.C1Input), written from the parts' callers:
// C1TextBox is a TextBox whose Value follows its DataType and formats; C1DateEdit edits a date.
using System;
using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace C1.Win.C1Input
{
    /// <summary>
    /// Imitates the ComponentOne input controls on WinForms: C1TextBox parses its text into Value
    /// by DataType, formats set values through the edit or display FormatInfo and checks its text
    /// on Validating, and the drop-down, date and numeric editors build on it. Most other settings
    /// are only stored and change nothing.
    /// </summary>
    public enum FormatTypeEnum
    {
        DefaultFormat = 0, UseEditFormat = 1, CustomFormat = 2, GeneralNumber = 3, Currency = 4, FixedPoint = 5, StandardNumber = 6,
        Percent = 7, PercentNoSign = 8, Scientific = 9, Integer = 10, Hexadecimal = 11, YesNo = 12, TrueFalse = 13, OnOff = 14,
        GeneralDate = 15, LongDate = 16, MediumDate = 17, ShortDate = 18, LongTime = 19, MediumTime = 20, ShortTime = 21,
        DateTime = 22, NumericCustom = 23, UseInteger = 24, SingleNumber = 25, FloatingPoint = 26, NumericInt32 = 27
    }

    [Flags]
    public enum FormatInfoInheritFlags
    {
        None = 0, FormatType = 1, CalendarType = 2, CustomFormat = 4, NullText = 8, EmptyAsNull = 16, ParseEmptyAsNull = 32,
        TrimStart = 64, TrimEnd = 128, DecimalPlaces = 256, ThousandsSeparator = 512, PadChar = 1024, PadWithZero = 2048,
        MaxIntegerDigits = 4096, All = 8191
    }

    [Flags]
    public enum NumericInputKeyFlags { None = 0, F9 = 8, Minus = 32, Plus = 64, X = 128, Decimal = 256, Numerals = 512, Delete = 1024, Backspace = 2048, Fractional = 4096, Standard = 232, All = 8191 }

    public enum ErrorActionEnum { ResetValue, SetValueOnError, ThrowException, None }

    public class FormatInfo
    {
        public FormatTypeEnum FormatType { get; set; } = FormatTypeEnum.DefaultFormat;
        public string CustomFormat { get; set; } = "";
        public FormatInfoInheritFlags Inherit { get; set; } = FormatInfoInheritFlags.All;
        public string NullText { get; set; } = "";
        public bool EmptyAsNull { get; set; }
        public bool TrimStart { get; set; }
        public bool TrimEnd { get; set; }
        public int DecimalPlaces { get; set; } = -1;
        public string ThousandsSeparator { get; set; }
        public CultureInfo Culture { get; set; }
    }

    public class ErrorInfo
    {
        public bool ShowErrorMessage { get; set; } = true;
        public bool BeepOnError { get; set; }
        public bool CanLoseFocus { get; set; } = true;
        public string ErrorMessage { get; set; } = "";
        public string ErrorMessageCaption { get; set; } = "";
        public ErrorActionEnum ErrorAction { get; set; }
        public object ValueOnError { get; set; }
    }

    public class ParseInfo
    {
        public bool EmptyAsNull { get; set; }
        public string NullText { get; set; } = "";
        public bool TrimStart { get; set; }
        public bool TrimEnd { get; set; }
        public FormatInfoInheritFlags Inherit { get; set; }
        public string CustomFormat { get; set; } = "";
    }

    public class PostValidation { public bool AllowDbNull { get; set; } }
    public class PreValidation { }

    public class ValueChangedEventArgs : EventArgs { }

    [ToolboxItem(true)]
    public class C1TextBox : TextBox, ISupportInitialize
    {
        private Type _dataType = typeof(string);
        private FormatTypeEnum _formatType = FormatTypeEnum.DefaultFormat;
        private bool _formatting;
        private int _maxLength = 32767;
        private bool _refused;
        // as in the real control, the value is taken from the text when the box is validated (left, Enter), when the
        // program sets Value or Text and on UpdateValueWithCurrentText; its own TextChanged handlers read that value
        private object _value = "";
        private bool _inTextChanged;

        public C1TextBox()
        {
            DisplayFormat = new FormatInfo();
            EditFormat = new FormatInfo();
            ErrorInfo = new ErrorInfo();
            ParseInfo = new ParseInfo();
            PostValidation = new PostValidation();
            PreValidation = new PreValidation();
        }

        public Type DataType { get => _dataType; set { _dataType = value ?? typeof(string); MaxLength = _maxLength; _value = TextValue(Text); } }
        // the limit binds text (string) boxes only: the designers give number boxes MaxLength 3 or 8, which amounts outgrow
        public override int MaxLength { get => _maxLength; set { _maxLength = value; base.MaxLength = _dataType == typeof(string) ? value : 32767; } }
        public FormatTypeEnum FormatType { get => _formatType; set => _formatType = value; }
        public string CustomFormat { get; set; } = "";
        public FormatInfo DisplayFormat { get; }
        public FormatInfo EditFormat { get; }
        public ErrorInfo ErrorInfo { get; }
        public ParseInfo ParseInfo { get; }
        public PostValidation PostValidation { get; }
        public PreValidation PreValidation { get; }
        public bool EmptyAsNull { get; set; }
        public string NullText { get; set; } = "";
        public bool NumericInput { get; set; } = true;
        public NumericInputKeyFlags NumericInputKeys { get; set; } = NumericInputKeyFlags.Standard;
        public bool DisableOnNoData { get; set; }
        public bool DisplayFormatTrimStart { get; set; }
        public CultureInfo Culture { get; set; }
        /// <summary>
        /// EditMask is only stored here, while the real control limits typing to the mask.
        /// </summary>
        public string EditMask { get; set; } = "";
        public Label Label { get; set; }
        public object VisualStyle { get; set; }
        public object VisualStyleBaseStyle { get; set; }
        public bool ShowFocusRectangle { get; set; }
        public bool VerticalAlign { get; set; }
        public bool AcceptsEscape { get; set; }
        public Color DisabledForeColor { get; set; }
        public int GapHeight { get; set; }
        public object Calculator { get; set; }
        /// <summary>
        /// DataSource and DataField are only stored, so this stub binds no data, unlike the real
        /// control.
        /// </summary>
        public object DataSource { get; set; }
        public string DataField { get; set; }
        public bool InitialSelection { get; set; }
        public int InitialSelectionMode { get; set; }

        public event EventHandler ValueChanged;
        public event EventHandler ValueChangedMinor;

        public bool ValueIsDbNull
        {
            get => Value == DBNull.Value || Value == null;
            set { if (value) Text = ""; }
        }

        private FormatInfo ActiveFormat => Focused ? EditFormat : DisplayFormat;

        private FormatTypeEnum EffectiveFormatType(FormatInfo f)
        {
            if (f.FormatType == FormatTypeEnum.UseEditFormat) f = EditFormat;
            return f.FormatType != FormatTypeEnum.DefaultFormat ? f.FormatType : _formatType;
        }

        public object Value
        {
            // while the box raises its own TextChanged, the value taken last; any other read (a toolbar command while the box
            // has the focus) takes the current text
            get => _inTextChanged ? _value : TextValue(Text);
            set
            {
                if (value == null || value is DBNull) { SetText(""); return; }
                object v = value;
                if (v is string s && _dataType != typeof(string))
                {
                    var p = s.Trim().Length == 0 ? null : Parse(s, _dataType);
                    if (p is string) { SetText(s); return; }
                    v = p;
                }
                SetText(Format(v, ActiveFormat));
            }
        }

        private object TextValue(string text)
        {
            string t = text.Trim();
            // an empty text box of type String gives "" unless EmptyAsNull asks for DBNull, as in the real control
            if (t.Length == 0 && !EmptyAsNull && _dataType == typeof(string)) return "";
            if (t.Length == 0 || (NullText.Length > 0 && t == NullText)) return DBNull.Value;
            return Parse(t, _dataType);
        }

        public override string Text
        {
            get => base.Text;
            set { object old = _value; _value = TextValue(value ?? ""); base.Text = value; if (!Equals(old, _value)) ValueChanged?.Invoke(this, EventArgs.Empty); }
        }

        private void TakeValue()
        {
            object v = TextValue(Text);
            if (IsValue(v) && !Equals(v, _value)) { _value = v; ValueChanged?.Invoke(this, EventArgs.Empty); }
        }

        private void SetText(string t)
        {
            _formatting = true;
            try { Text = t; } finally { _formatting = false; }
        }

        internal static object Parse(string t, Type type)
        {
            // Parsing and formatting always use the current culture; the Culture property is
            // ignored, while the real control parses and formats in it.
            var cul = CultureInfo.CurrentCulture;
            try
            {
                if (type == typeof(DateTime)) return DateTime.Parse(t, cul);
                if (type == typeof(string) || type == null) return t;
                if (type == typeof(bool)) return bool.Parse(t);
                string clean = t.Replace(cul.NumberFormat.CurrencySymbol, "").Replace("%", "").Trim();
                decimal d = decimal.Parse(clean, NumberStyles.Any, cul);
                if (type == typeof(short) || type == typeof(int) || type == typeof(long) || type == typeof(byte)) d = Math.Round(d, MidpointRounding.AwayFromZero);
                return Convert.ChangeType(d, type, cul);
            }
            catch (Exception) { return t; }
        }

        private string Format(object v, FormatInfo f)
        {
            var ft = EffectiveFormatType(f);
            string custom = !string.IsNullOrEmpty(f.CustomFormat) ? f.CustomFormat : CustomFormat;
            string fmt = null;
            // Format types not listed here, such as YesNo, TrueFalse, OnOff or Hexadecimal, fall
            // through to plain ToString in this stub, so booleans show no Yes/No text and numbers
            // no hex, unlike the real control.
            switch (ft)
            {
                case FormatTypeEnum.StandardNumber: fmt = "N2"; break;
                case FormatTypeEnum.Currency: fmt = "C"; break;
                case FormatTypeEnum.FixedPoint: fmt = "F2"; break;
                case FormatTypeEnum.Percent: fmt = "P"; break;
                case FormatTypeEnum.Integer: case FormatTypeEnum.UseInteger: case FormatTypeEnum.NumericInt32: fmt = "0"; break;
                case FormatTypeEnum.Scientific: fmt = "E"; break;
                case FormatTypeEnum.ShortDate: fmt = "d"; break;
                case FormatTypeEnum.LongDate: fmt = "D"; break;
                case FormatTypeEnum.MediumDate: fmt = "dd. MMM yyyy"; break;
                case FormatTypeEnum.GeneralDate: case FormatTypeEnum.DateTime: fmt = "g"; break;
                case FormatTypeEnum.ShortTime: fmt = "t"; break;
                case FormatTypeEnum.LongTime: fmt = "T"; break;
                case FormatTypeEnum.CustomFormat: case FormatTypeEnum.NumericCustom: fmt = custom; break;
            }
            if (v is DateTime && string.IsNullOrEmpty(fmt)) fmt = "d";
            if (!string.IsNullOrEmpty(fmt) && v is IFormattable fo) { try { return fo.ToString(fmt, CultureInfo.CurrentCulture); } catch (FormatException) { } }
            return Convert.ToString(v, CultureInfo.CurrentCulture);
        }

        protected override void OnTextChanged(EventArgs e)
        {
            _refused = false;
            bool was = _inTextChanged;
            _inTextChanged = true;
            try { base.OnTextChanged(e); } finally { _inTextChanged = was; }
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            if (e.KeyCode == Keys.Enter) TakeValue();
            base.OnKeyDown(e);
        }

        protected override void OnKeyPress(KeyPressEventArgs e)
        {
            // with NumericInput a number box takes digits, the decimal separator, the sign and control keys only
            var tc = Type.GetTypeCode(_dataType);
            char c = e.KeyChar;
            // NumericInputKeys is ignored here: the keys taken are fixed, while in the real
            // control the flags choose them.
            if (NumericInput && tc >= TypeCode.SByte && tc <= TypeCode.Decimal && !char.IsDigit(c) && !char.IsControl(c) && c != '-' && c != '+'
                && c.ToString() != CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator) e.Handled = true;
            base.OnKeyPress(e);
        }

        protected override void OnLeave(EventArgs e)
        {
            // as the real control, the value is shown in its display format once the box loses focus
            var v = Value;
            if (!(v is DBNull) && !(v is string) && _dataType != typeof(string) && DisplayFormat.FormatType != FormatTypeEnum.DefaultFormat)
            {
                string s = Format(v, DisplayFormat);
                if (s != Text) SetText(s);
            }
            base.OnLeave(e);
        }

        protected override void OnValidating(CancelEventArgs e)
        {
            // a date or number box whose text is no value of its type says so (once per text: Mono validates a click twice) and keeps the focus
            if (!ParseContent(out _))
            {
                e.Cancel = true;
                // ErrorInfo's ShowErrorMessage, ErrorMessage and ErrorAction are ignored here; a
                // fixed text is always shown and the value is kept, while the real control follows
                // these settings.
                if (!_refused) MessageBox.Show(Text + (_dataType == typeof(DateTime) ? " ist kein gültiges Datum." : " ist keine gültige Zahl."), ErrorInfo.ErrorMessageCaption);
                _refused = true;
                Focus();
                SelectAll();
            }
            base.OnValidating(e);
            if (!e.Cancel) TakeValue();
        }

        // meanwhile the program sees the box neither lose nor regain the focus (a click elsewhere takes it before Validating)
        protected override void OnLostFocus(EventArgs e) { if (ParseContent(out _)) base.OnLostFocus(e); }
        protected override void OnGotFocus(EventArgs e) { if (ParseContent(out _)) base.OnGotFocus(e); }

        public void UpdateValueWithCurrentText() => TakeValue();
        public bool ParseContent(out object value) { value = Value; return IsValue(value); }
        // a parsed text is a value of the box's type unless it stayed a string in a date or number box; as in the real
        // control, an emptied box gives DBNull only with EmptyAsNull or while it never held a value
        private bool IsValue(object v) => v is DBNull ? EmptyAsNull || _value is DBNull || Text.Trim().Length > 0 : !(v is string) || _dataType == typeof(string);
        public void BeginInit() { }
        public void EndInit() { }
    }

    public class C1DropDownControl : C1TextBox
    {
        public bool DropDownFormAlign { get; set; }
        public bool ShowDropDownButton { get; set; } = true;
        public bool ShowUpDownButtons { get; set; }
        public int ButtonCursor { get; set; }
        public object DropDownForm { get; set; }
        public bool DroppedDown { get; set; }
        public event EventHandler DropDownClosed;
        public event EventHandler DropDownOpened;
        private ToolStripDropDown _drop;
        internal virtual Control DropDownContent() => null;
        // shows the control's drop-down part (C1DateEdit: a calendar) below the box; F4 or Alt+Down open it too
        public void OpenDropDown()
        {
            var content = DropDownContent();
            if (content != null && IsHandleCreated && !DroppedDown)
            {
                _drop = new ToolStripDropDown { Padding = Padding.Empty };
                _drop.Items.Add(new ToolStripControlHost(content) { Margin = Padding.Empty, Padding = Padding.Empty });
                _drop.Closed += (s, e) => { DroppedDown = false; DropDownClosed?.Invoke(this, EventArgs.Empty); };
                DroppedDown = true;
                _drop.Show(this, new Point(0, Height));
            }
            DropDownOpened?.Invoke(this, EventArgs.Empty);
        }
        public void CloseDropDown() { if (_drop != null && DroppedDown) _drop.Close(); else DropDownClosed?.Invoke(this, EventArgs.Empty); }
        protected override void OnKeyDown(KeyEventArgs e)
        {
            if (e.KeyCode == Keys.F4 || (e.Alt && e.KeyCode == Keys.Down)) { OpenDropDown(); e.Handled = true; }
            base.OnKeyDown(e);
        }
    }

    public class DateEditCalendar
    {
        public int CalendarDimensions { get; set; }
        public Font Font { get; set; }
        public DayOfWeek FirstDayOfWeek { get; set; } = DayOfWeek.Monday;
        public DateTime MinDate { get; set; } = DateTime.MinValue;
        public DateTime MaxDate { get; set; } = DateTime.MaxValue;
        public bool ShowClearButton { get; set; }
        public bool ShowTodayButton { get; set; } = true;
        public bool ShowWeekNumbers { get; set; }
        public string ClearText { get; set; } = "";
        public string TodayText { get; set; } = "";
        public DateTime[] BoldedDates { get; set; }
        public DateTime[] AnnuallyBoldedDates { get; set; }
        public DateTime[] MonthlyBoldedDates { get; set; }
        public Color TitleBackColor { get; set; }
        public Color TitleForeColor { get; set; }
        public Color TrailingForeColor { get; set; }
        public object VisualStyle { get; set; }
        public string AccessibleName { get; set; }
        public CalendarUIStrings UIStrings { get; }
        public DateEditCalendar() { UIStrings = new CalendarUIStrings(this); }
    }

    /// <summary>The calendar's button captions, set by the designers as "&amp;Clear:&amp;Leer" (key:text) pairs.</summary>
    public class CalendarUIStrings
    {
        private readonly DateEditCalendar _cal;
        private string[] _content = new string[0];
        public CalendarUIStrings(DateEditCalendar cal) { _cal = cal; }
        public string[] Content
        {
            get => _content;
            set
            {
                _content = value ?? new string[0];
                foreach (var pair in _content)
                {
                    int i = pair.IndexOf(':');
                    if (i < 0) continue;
                    string key = pair.Substring(0, i).Replace("&", ""), text = pair.Substring(i + 1);
                    if (key == "Clear") _cal.ClearText = text;
                    else if (key == "Today") _cal.TodayText = text;
                }
            }
        }
    }

    public class C1DateEdit : C1DropDownControl
    {
        public C1DateEdit()
        {
            DataType = typeof(DateTime);
            FormatType = FormatTypeEnum.ShortDate;
            Calendar = new DateEditCalendar();
        }
        public DateEditCalendar Calendar { get; }
        /// <summary>
        /// MinDate and MaxDate are only stored, so dates outside them are taken, unlike the real
        /// control, which refuses them.
        /// </summary>
        public DateTime MinDate { get; set; } = DateTime.MinValue;
        public DateTime MaxDate { get; set; } = DateTime.MaxValue;
        public bool AllowSpinLoop { get; set; }
        public int CalendarType { get; set; }
        public object DateTimeInput { get; set; }
        public bool VisibleButtons { get; set; }
        internal override Control DropDownContent()
        {
            var cal = new MonthCalendar { MaxSelectionCount = 1, ShowWeekNumbers = Calendar.ShowWeekNumbers };
            if (Value is DateTime d) cal.SetDate(d);
            cal.DateSelected += (s, e) => { Value = e.Start; CloseDropDown(); };
            return cal;
        }
    }

    public class C1NumericEdit : C1DropDownControl
    {
        public C1NumericEdit() { DataType = typeof(decimal); }
        /// <summary>
        /// Increment is only stored: this stub has no up/down spinning, unlike the real control.
        /// </summary>
        public decimal Increment { get; set; } = 1;
        public object Calculator { get; set; }
    }

    public class C1Label : Label, ISupportInitialize
    {
        /// <summary>
        /// Value shows plain Convert.ToString text, ignoring DataType, FormatType and CustomFormat,
        /// which the real label uses to format it.
        /// </summary>
        public object Value { get => Text; set => Text = Convert.ToString(value); }
        public Type DataType { get; set; }
        public FormatTypeEnum FormatType { get; set; }
        public string CustomFormat { get; set; }
        public void BeginInit() { }
        public void EndInit() { }
    }
}
