// Stand-in for the system calculator (Calc.exe), which this machine lacks: the main window's calculator item
// starts it with Shell("Calc.exe"). A plain calculator window: digits, the four operations, equals and clear,
// worked left to right as they are entered.
using System;
using System.Drawing;
using System.Globalization;
using System.Windows.Forms;

namespace CalculatorStandIn
{
    public class FormCalculator : Form
    {
        private readonly TextBox _Display = new TextBox { Dock = DockStyle.Top, ReadOnly = true, TextAlign = HorizontalAlignment.Right, Text = "0" };
        private double _Value;
        private string _Operation = "";
        private bool _NewEntry = true;

        public FormCalculator()
        {
            Text = "Calculator";
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            ClientSize = new Size(4 * 48, 5 * 40 + 24);
            _Display.Font = new Font(FontFamily.GenericSansSerif, 12f);
            string[] lKeys = { "7", "8", "9", "/", "4", "5", "6", "*", "1", "2", "3", "-", "0", ".", "=", "+", "C" };
            for (int i = 0; i < lKeys.Length; i++)
            {
                var lButton = new Button { Text = lKeys[i], Name = "x" + i, Size = new Size(48, 40), Location = new Point(i % 4 * 48, 24 + i / 4 * 40) };
                lButton.Click += (sender, e) => press(((Button)sender).Text);
                Controls.Add(lButton);
            }
            Controls.Add(_Display);
        }

        private void press(string pKey)
        {
            if (pKey == "C")
            {
                _Value = 0; _Operation = ""; _NewEntry = true; _Display.Text = "0";
            }
            else if (char.IsDigit(pKey[0]) || pKey == ".")
            {
                if (_NewEntry) { _Display.Text = pKey == "." ? "0" : ""; _NewEntry = false; }
                if (pKey == "." && _Display.Text.Contains(".")) return;
                _Display.Text = _Display.Text == "0" && pKey != "." ? pKey : _Display.Text + pKey;
            }
            else
            {
                double lEntry = double.Parse(_Display.Text, CultureInfo.InvariantCulture);
                if (!_NewEntry || _Operation == "=") _Value = _Operation == "" || _Operation == "=" ? lEntry : apply(_Value, _Operation, lEntry);
                _Operation = pKey;
                _NewEntry = true;
                _Display.Text = _Value.ToString(CultureInfo.InvariantCulture);
            }
        }

        private static double apply(double pLeft, string pOperation, double pRight)
        {
            switch (pOperation)
            {
                case "+": return pLeft + pRight;
                case "-": return pLeft - pRight;
                case "*": return pLeft * pRight;
                // Division by zero gives Infinity or NaN here, which the display shows as text.
                // The Windows calculator shows an error message instead.
                default: return pLeft / pRight;
            }
        }

        [STAThread]
        private static void Main()
        {
            Application.EnableVisualStyles();
            Application.Run(new FormCalculator());
        }
    }
}
