// Stand-in for the ComponentOne input controls' common base (C1.Win.Input.Base), written from
// the program's calls: a text box whose Value is its text read as DataType, kept in step with Text.
using System;
using System.ComponentModel;
using System.Globalization;
using System.Windows.Forms;

namespace C1.Win.Input.Base
{
    public class C1TextBoxBase : TextBox, ISupportInitialize
    {
        private Type _dataType = typeof(string);
        private object _lastValue = "";

        /// <summary>The type Value is read as.</summary>
        public Type DataType
        {
            get { return _dataType; }
            set { _dataType = value ?? typeof(string); _lastValue = Convert(Text) ?? Default(); }
        }

        /// <summary>The text read as DataType (the last valid value while the text is not one).</summary>
        public object Value
        {
            get { return Convert(Text) ?? _lastValue; }
            set
            {
                object v = value == null || value is DBNull ? Default() : System.Convert.ChangeType(value, _dataType, CultureInfo.CurrentCulture);
                _lastValue = v;
                Text = System.Convert.ToString(v, CultureInfo.CurrentCulture);
            }
        }

        private object Default()
        {
            return _dataType == typeof(string) ? "" : Activator.CreateInstance(_dataType);
        }

        private object Convert(string text)
        {
            if (_dataType == typeof(string)) return text;
            try
            {
                return System.Convert.ChangeType(text.Trim(), _dataType, CultureInfo.CurrentCulture);
            }
            catch (FormatException) { return null; }
            catch (InvalidCastException) { return null; }
            catch (OverflowException) { return null; }
        }

        protected override void OnValidating(CancelEventArgs e)
        {
            object v = Convert(Text);
            if (v == null) Value = _lastValue;
            else _lastValue = v;
            base.OnValidating(e);
        }

        public void BeginInit() { }

        public void EndInit() { }
    }
}
