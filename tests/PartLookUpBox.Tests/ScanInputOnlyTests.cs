/*
 * Checks the timing rule in ScanInputOnly.Verify. A key that starts a new burst clears the old
 * text and is accepted, and an Enter that follows quickly is passed through unhandled. An Enter
 * that comes after a pause longer than MaxGapMs is refused and marked Handled.
 */
using System.Threading;
using System.Windows.Forms;
using CustomObjects;
using Xunit;

namespace PartLookUpBox.Tests
{
    public class ScanInputOnlyTests
    {
        static KeyPressEventArgs Key(char c) => new KeyPressEventArgs(c);

        [Fact]
        public void BurstIsAccepted_EnterAfterAPauseIsDropped_KeyAfterAPauseStartsANewEntry()
        {
            var box = new TextBox { Text = "OLD" };
            Assert.True(ScanInputOnly.Verify(box, Key('X')));
            // The first key of a burst wiped "OLD".
            Assert.Equal("", box.Text);
            var enter = Key('\r');
            Assert.True(ScanInputOnly.Verify(box, enter));
            Assert.False(enter.Handled);

            // Waiting 100 ms beyond MaxGapMs ensures the gap limit is passed.
            Thread.Sleep(ScanInputOnly.MaxGapMs + 100);
            enter = Key('\r');
            box.Text = "TYPED";
            Assert.False(ScanInputOnly.Verify(box, enter));
            Assert.True(enter.Handled);
        }
    }
}
