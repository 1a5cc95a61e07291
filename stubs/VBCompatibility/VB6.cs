// Stands in for Microsoft.VisualBasic.Compatibility (VB6 namespace): the item data of list controls and the LabelArray control array.
using System.Collections.Generic;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Windows.Forms;
using Microsoft.VisualBasic.CompilerServices;

namespace Microsoft.VisualBasic.Compatibility.VB6
{
    [StandardModule]
    public static class Support
    {
        // Each control keeps its items' data by item object, so the data follows an item when others are inserted or removed.
        private static readonly ConditionalWeakTable<Control, List<KeyValuePair<object, int>>> itemData =
            new ConditionalWeakTable<Control, List<KeyValuePair<object, int>>>();

        private static System.Collections.IList Items(Control list)
        {
            var combo = list as ComboBox;
            return combo != null ? (System.Collections.IList)combo.Items : ((ListBox)list).Items;
        }

        public static void SetItemData(Control list, int index, int itemData)
        {
            var item = Items(list)[index];
            var data = Support.itemData.GetOrCreateValue(list);
            data.RemoveAll(p => ReferenceEquals(p.Key, item));
            data.Add(new KeyValuePair<object, int>(item, itemData));
        }

        public static int GetItemData(Control list, int index)
        {
            var item = Items(list)[index];
            List<KeyValuePair<object, int>> data;
            if (itemData.TryGetValue(list, out data))
                foreach (var p in data)
                    if (ReferenceEquals(p.Key, item)) return p.Value;
            return 0;
        }

        public static string GetItemString(Control list, int index)
        {
            return ((ListControl)list).GetItemText(Items(list)[index]);
        }
    }

    // A VB6 control array of labels: SetIndex gives each label its index in the array.
    public class LabelArray : Component, ISupportInitialize
    {
        private readonly Dictionary<short, Label> labels = new Dictionary<short, Label>();

        public LabelArray() { }
        public LabelArray(IContainer container) { if (container != null) container.Add(this); }

        public void BeginInit() { }
        public void EndInit() { }

        public void SetIndex(Label label, short index) { labels[index] = label; }
    }
}
