/*
 * Tests PartLookupBox through its static part-list delegates. The constructor replaces them with
 * lambdas that log their arguments and filter the Parts table, and Dispose sets them back to null.
 * Because those delegates are static and shared by every box, test parallelization is turned off
 * for the whole assembly. List builds a one-table DataSet of PartID, the 1-based row position, and
 * PartName. It stops after the absolute value of the count, so a negated count still limits the
 * rows.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace PartLookUpBox.Tests
{
    /// <summary>
    /// The box gets its lists through the static part-list delegates (as the program hands them on);
    /// here they answer from an in-memory part table: name prefix, optional bin filter, count.
    /// </summary>
    public class PartLookupBoxTests : IDisposable
    {
        static readonly string[][] Parts = { new[] { "AB100", "BIN-1" }, new[] { "AB200", "BIN-2" }, new[] { "CD300", "BIN-1" } };
        readonly List<string> calls = new List<string>();
        readonly Form form = new Form();

        public PartLookupBoxTests()
        {
            PartLookupBox.delSimpleFilteredPartNumberList = (f, n) => { calls.Add("simple " + f + " " + n); return List(f, null, n); };
            PartLookupBox.delComplexFilteredPartNumberList = (f1, f2, n) => { calls.Add("complex " + f1 + " " + f2 + " " + n); return List(f1, f2, n); };
        }

        static DataSet List(string prefix, string bin, int numb)
        {
            var ds = new DataSet();
            var t = ds.Tables.Add();
            t.Columns.Add("PartID", typeof(int));
            t.Columns.Add("PartName");
            // Math.Abs lets a negative count still cap the rows, e.g. -1 yields only AB100.
            for (int i = 0; i < Parts.Length && t.Rows.Count < Math.Abs(numb); i++)
                if (Parts[i][0].StartsWith(prefix, StringComparison.OrdinalIgnoreCase) && (string.IsNullOrEmpty(bin) || Parts[i][1] == bin))
                    t.Rows.Add(i + 1, Parts[i][0]);
            return ds;
        }

        PartLookupBox NewBox(bool xrefs = false)
        {
            var box = new PartLookupBox(xrefs);
            form.Controls.Add(box);
            form.Show();
            return box;
        }

        static string[] Names(PartLookupBox box) =>
            ((ListBox)box.Controls[0]).Items.Cast<DataRowView>().Select(r => (string)r["PartName"]).ToArray();

        public void Dispose()
        {
            form.Dispose();
            PartLookupBox.delSimpleFilteredPartNumberList = null;
            PartLookupBox.delComplexFilteredPartNumberList = null;
        }

        [Fact]
        public void TypedPrefixListsMatchingParts_ChoosingOneFillsTheBox()
        {
            var box = NewBox();
            box.ManualEntry("AB");
            // With no second filter and no count set, the simple lookup is called with a count of
            // 10.
            Assert.Equal(new[] { "simple AB 10" }, calls);
            Assert.Equal(new[] { "AB100", "AB200" }, Names(box));
            // Selecting value 2, AB200's PartID, should put its name into the box text.
            box.SelectedValue = 2;
            Assert.Equal("AB200", box.Text);
            Assert.True(box.Valid());
        }

        [Fact]
        public void ValueThatIsNotAPart_IsRefusedOnEnter()
        {
            var box = NewBox();
            int entered = 0;
            // The counter shows whether the box raises KeyPress once a value is entered.
            box.KeyPress += (s, e) => entered++;
            box.SetPartLookupBoxValue("ZZ9");
            Assert.Empty(Names(box));
            Assert.False(box.Valid());
            // A value with no matching part is expected to raise no KeyPress.
            Assert.Equal(0, entered);
            box.SetPartLookupBoxValue("CD300");
            Assert.True(box.Valid());
            Assert.Equal(1, entered);
        }

        [Fact]
        public void SecondFilter_NarrowsTheListThroughTheComplexLookup()
        {
            var box = NewBox();
            box.strFilter2 = "BIN-2";
            box.ManualEntry("AB");
            // Setting strFilter2 switches the call to the complex lookup, and the bin filter
            // leaves only AB200.
            Assert.Equal(new[] { "complex AB BIN-2 10" }, calls);
            Assert.Equal(new[] { "AB200" }, Names(box));
        }

        [Fact]
        public void Xrefs_AlwaysUseTheComplexLookupWithTheCountNegated()
        {
            var box = NewBox(true);
            box.NumResults = 1;
            box.ManualEntry("AB");
            // The double space is the empty second filter in the log; NumResults 1 arrives as -1.
            Assert.Equal(new[] { "complex AB  -1" }, calls);
            Assert.Equal(new[] { "AB100" }, Names(box));
        }

        [Fact]
        public void ListsHandedOnBeforeABoxIsMade_AreKept()
        {
            // The constructor installed these delegates before the box exists, so the same
            // instance afterwards shows that making a box leaves them alone.
            SimpleFilteredPartNumberList handedOn = PartLookupBox.delSimpleFilteredPartNumberList;
            NewBox();
            Assert.Same(handedOn, PartLookupBox.delSimpleFilteredPartNumberList);
        }
    }
}
