/*
 * Tests GenericLookupBox against BinListMethod, an in-memory lookup method that logs every call it
 * receives. BinListMethod answers prefix lookups from a fixed three-entry list and maps a
 * selection to its 1-based position, or 0 when absent. It can also be told to throw on its next
 * lookup. Each test builds a fresh box on a shown form, and the call log lets assertions check
 * which inputs reached the method, in what case, and which ones were answered without a call.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace PartLookUpBox.Tests
{
    /// <summary>
    /// A lookup method over an in-memory bin list, shaped like the program's ones (IDs &gt; 0 are valid).
    /// </summary>
    class BinListMethod : LookupMethod
    {
        public static readonly string[] Bins = { "A-01", "A-02", "B-01" };
        public readonly List<string> Calls = new List<string>();
        public bool FailNextLookup;

        protected override string[] LookupInternal(string prefix, int numb)
        {
            // The log records each lookup and value request so a test can tell which requests the
            // box answered on its own.
            Calls.Add("lookup " + prefix);
            if (FailNextLookup)
            {
                // The flag is cleared before throwing, so only a single lookup fails and later
                // ones succeed.
                FailNextLookup = false;
                throw new InvalidOperationException("service unreachable");
            }
            return Bins.Where(b => b.StartsWith(prefix, StringComparison.OrdinalIgnoreCase)).Take(numb).ToArray();
        }

        protected override object ValueInternal(string selection)
        {
            Calls.Add("value " + selection);
            // IndexOf gives -1 on a miss, so a missing bin maps to 0, which ValidValue refuses;
            // "b-01" is upper-cased to "B-01" at index 2 and yields 3.
            return Array.IndexOf(Bins, selection.ToUpper()) + 1;
        }

        protected override bool ValidValue(object value) => (int)value > 0;
    }

    public class GenericLookupBoxTests : IDisposable
    {
        readonly Form form = new Form();
        readonly BinListMethod method = new BinListMethod();
        readonly GenericLookupBox box;

        public GenericLookupBoxTests()
        {
            box = new GenericLookupBox(method);
            form.Controls.Add(box);
            form.Show();
        }

        public void Dispose() => form.Dispose();

        [Fact]
        public void PrefixListsMatches_AListedEntryIsValidWithoutAskingForItsValue()
        {
            box.Text = "a-";
            box.RefreshData();
            // The box's first child control is the drop-down list of matches.
            Assert.Equal(new[] { "A-01", "A-02" }, ((ListBox)box.Controls[0]).Items.Cast<string>());
            box.Text = "a-02";
            Assert.True(box.Valid());
            // Only one call is logged, so validity came from the listed entry; the prefix also
            // arrived upper-cased.
            Assert.Equal(new[] { "lookup A-" }, method.Calls);
        }

        [Fact]
        public void NoMatch_GivesAnEmptyListAndTheValueIsRefused()
        {
            box.Text = "zz";
            box.RefreshData();
            Assert.Empty(((ListBox)box.Controls[0]).Items);
            Assert.False(box.Valid());
            // The lookup received the prefix upper-cased, while the value request got the text
            // exactly as typed.
            Assert.Equal(new[] { "lookup ZZ", "value zz" }, method.Calls);
        }

        [Fact]
        public void LookupsAndValuesAreCachedByCaseInsensitiveInput()
        {
            Assert.Equal(new[] { "B-01" }, method.Lookup("B", 10));
            method.Lookup("b", 10);
            box.Text = "b-01";
            Assert.Equal(3, box.Value);
            box.Text = "B-01 ";
            // Only one value call is logged for both texts, so "B-01 " was answered without asking
            // the method again.
            Assert.Equal(3, box.Value);
            Assert.Equal(new[] { "lookup B", "value b-01" }, method.Calls);
        }

        [Fact]
        public void AfterALookupFails_PickingFromTheListStillFillsTheBox()
        {
            box.Text = "a-";
            box.RefreshData();
            method.FailNextLookup = true;
            box.Text = "b";
            // The failure is shown in a message box; close it once it is up.
            var closer = new Timer { Interval = 200 };
            closer.Tick += (s, e) => { foreach (Form f in Application.OpenForms.Cast<Form>().ToArray()) if (f != form) f.Close(); };
            closer.Start();
            box.RefreshData();
            closer.Dispose();
            ((ListBox)box.Controls[0]).SelectedIndex = 1;
            Assert.Equal("A-02", box.Text);
        }
    }
}
