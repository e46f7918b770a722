/*
 * Drives AVFader through a subclass that reaches its protected key handling and, by reflection,
 * the mouse handlers of its thumb control. It then checks the value, its clamping at the ends and
 * ValueChanged.
 */
using System.Reflection;
using System.Windows.Forms;
using Xunit;

namespace Suite.Tests
{
    public class AVFaderTests
    {
        private class Fader : AVFader.AVFader
        {
            public void Press(Keys key) { OnPreviewKeyDown(new PreviewKeyDownEventArgs(key)); }

            /// <summary>Drags the thumb by dy pixels, as the mouse does on it.</summary>
            public void Drag(int dy)
            {
                var thumb = Controls[0];
                // OnMouseDown and OnMouseMove are protected on Control, so they are found by
                // reflection and invoked on the thumb, not on the fader.
                var mouseDown = typeof(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic | BindingFlags.Instance);
                var mouseMove = typeof(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic | BindingFlags.Instance);
                mouseDown.Invoke(thumb, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 5, 10, 0) });
                mouseMove.Invoke(thumb, new object[] { new MouseEventArgs(MouseButtons.Left, 0, 5, 10 + dy, 0) });
            }
        }

        [Fact]
        public void KeysMoveTheValueWithinItsRange()
        {
            using (var fader = new Fader { Minimum = 0, Maximum = 100, Value = 50 })
            {
                fader.Press(Keys.Up);
                // Up adds 2 and Next subtracts 10, so 50 goes to 52 and then 42. Ten Prior presses
                // clamp at 100, and sixty Down presses clamp at 0.
                Assert.Equal(52, fader.Value);
                fader.Press(Keys.Next);
                Assert.Equal(42, fader.Value);
                for (int i = 0; i < 10; i++) fader.Press(Keys.Prior);
                Assert.Equal(100, fader.Value);
                for (int i = 0; i < 60; i++) fader.Press(Keys.Down);
                Assert.Equal(0, fader.Value);
            }
        }

        [Fact]
        public void InvertedKeysMoveTheThumbUpAndTheValueDown()
        {
            using (var fader = new Fader { Minimum = 0, Maximum = 100, Value = 30 })
            {
                fader.Inverted = true;
                Assert.Equal(30, fader.Value);
                fader.Press(Keys.Up);
                // Inverted leaves the value at 30, but Up now lowers it by 2.
                Assert.Equal(28, fader.Value);
            }
        }

        [Fact]
        public void DraggingTheThumbSetsTheValueAndStopsAtTheEnds()
        {
            using (var fader = new Fader { Minimum = 0, Maximum = 100, Value = 50 })
            {
                int changes = 0;
                fader.ValueChanged += (s, e) => changes++;

                fader.Drag(-9);   // 9 of the 90 pixels of travel, up
                // 9 of the 90 pixels is a tenth of the range 0 to 100, so 50 becomes 60.
                Assert.Equal(60, fader.Value);
                fader.Drag(500);
                Assert.Equal(0, fader.Value);
                // ValueChanged fires once per drag; the second drag ends clamped at 0.
                Assert.Equal(2, changes);
            }
        }
    }
}
