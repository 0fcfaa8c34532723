// Stand-in for DevComponents DotNetBar: the Office-style form bases RenleLor's forms inherit, written from RenleLor's callers.
using System.Linq;
using System.Windows.Forms;

namespace DevComponents.DotNetBar
{
    public class Office2007Form : Form
    {
        // Item shortcuts (ButtonItem.Shortcuts) work form-wide, like menu shortcuts; in a text box only the F-keys do.
        protected override bool ProcessCmdKey(ref Message msg, Keys keyData)
        {
            Control focused = this;
            while (focused is ContainerControl cc && cc.ActiveControl != null) focused = cc.ActiveControl;
            bool fKey = (keyData & Keys.KeyCode) >= Keys.F1 && (keyData & Keys.KeyCode) <= Keys.F24;
            if (focused is TextBoxBase && !fKey) return base.ProcessCmdKey(ref msg, keyData);
            var item = BaseItem.Flatten(Hosts(this).SelectMany(h => h.ItemLists).SelectMany(l => l)).OfType<ButtonItem>()
                .FirstOrDefault(b => b.Enabled && b.Visible && b.Shortcuts.Contains((eShortcut)keyData));
            if (item == null) return base.ProcessCmdKey(ref msg, keyData);
            item.PerformClick();
            return true;
        }

        static System.Collections.Generic.IEnumerable<IItemHost> Hosts(Control c) =>
            c.Controls.Cast<Control>().SelectMany(x => Hosts(x).Concat(x is IItemHost h ? new[] { h } : new IItemHost[0]));
    }

    public class Office2007RibbonForm : Office2007Form { }
}
