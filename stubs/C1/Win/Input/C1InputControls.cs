// Stand-in for the ComponentOne input controls (C1.Win.Input), written from the program's calls:
// WinForms button, label and text boxes with a Value kept in step with their text.
using System;
using System.ComponentModel;
using System.Globalization;
using System.Windows.Forms;
using C1.Win.Input.Base;

namespace C1.Win.Input
{
    public class C1Button : Button, ISupportInitialize
    {
        public C1Button()
        {
            UseVisualStyleBackColor = true;
        }

        public void BeginInit() { }

        public void EndInit() { }
    }

    /// <summary>A label whose Value is shown as its text.</summary>
    public class C1Label : Label, ISupportInitialize
    {
        private object _value;

        public object Value
        {
            get { return _value; }
            set { _value = value; Text = Convert.ToString(value, CultureInfo.CurrentCulture); }
        }

        public void BeginInit() { }

        public void EndInit() { }
    }

    /// <summary>A text box whose Value is its text.</summary>
    public class C1TextBox : C1TextBoxBase
    {
    }

    /// <summary>A text box for a number; Value is the number as DataType (decimal unless set).</summary>
    public class C1NumericEdit : C1TextBoxBase
    {
        public C1NumericEdit()
        {
            DataType = typeof(decimal);
            Value = 0m;
        }
    }
}
