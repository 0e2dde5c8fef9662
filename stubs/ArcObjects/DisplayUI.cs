// Stand-in for the host's DisplayUI library: the names that the program's code uses.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.Display;

namespace ESRI.ArcGIS.DisplayUI
{
    public interface ISymbolSelector
    {
        bool AddSymbol(ISymbol symbol);
        bool SelectSymbol(int hWndParent);
        ISymbol GetSymbolAt(int index);
    }
    public interface SymbolSelector : ISymbolSelector { }

    /// <summary>
    /// The host's symbol selector: a dialog that lists colours for the symbol added; OK gives back the symbol
    /// as a new symbol in the chosen colour, Cancel leaves it as it was.
    /// </summary>
    public class SymbolSelectorClass : SymbolSelector
    {
        private readonly List<ISymbol> m_symbols = new List<ISymbol>();
        public bool AddSymbol(ISymbol symbol)
        {
            if (symbol == null) return false;
            m_symbols.Add(symbol);
            return true;
        }
        public ISymbol GetSymbolAt(int index) { return m_symbols[index]; }

        /// <summary>
        /// This stub offers only eight named colours and, on OK, rebuilds just the first added
        /// symbol as a simple marker, line or fill symbol that keeps only its size, width or
        /// outline, while the host's selector opens its full symbol dialog; other symbol kinds come
        /// back unchanged.
        /// </summary>
        public bool SelectSymbol(int hWndParent)
        {
            using (Form form = new Form { Text = "Symbol Selector", ClientSize = new Size(260, 80), FormBorderStyle = FormBorderStyle.FixedDialog, StartPosition = FormStartPosition.CenterParent })
            {
                ComboBox colors = new ComboBox { Name = "cboColor", DropDownStyle = ComboBoxStyle.DropDownList, Location = new Point(10, 10), Width = 240 };
                colors.Items.AddRange(new[] { "Black", "Red", "Green", "Blue", "Yellow", "Orange", "Purple", "Gray" });
                colors.SelectedIndex = 0;
                Button ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(94, 45) };
                Button cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new Point(175, 45) };
                form.Controls.AddRange(new Control[] { colors, ok, cancel });
                form.AcceptButton = ok;
                form.CancelButton = cancel;
                if (form.ShowDialog(Control.FromHandle((IntPtr)hWndParent)) != DialogResult.OK) return false;
                Color c = Color.FromName((string)colors.SelectedItem);
                ISymbol symbol = m_symbols[0];
                IRgbColor rgb = new RgbColorClass { Red = c.R, Green = c.G, Blue = c.B };
                if (symbol is IMarkerSymbol m) m_symbols[0] = new SimpleMarkerSymbolClass { Color = rgb, Size = m.Size };
                else if (symbol is ILineSymbol l) m_symbols[0] = new SimpleLineSymbolClass { Color = rgb, Width = l.Width };
                else if (symbol is IFillSymbol f) m_symbols[0] = new SimpleFillSymbolClass { Color = rgb, Outline = f.Outline };
                return true;
            }
        }
    }
}
