/*
 * Drives SSTabClass the way a host does, then checks the results through its getters or on the
 * SSTabControl it created. The static constructor registers the class factory once. After that,
 * each new SSTabClass makes one more entry in SSTabControl.Created. The field initializer gives
 * every test its own SSTabClass, which is the latest entry.
 */
using System.Linq;
using TabDlg;
using TabDlgExample;
using TabDlgStub;
using Xunit;

namespace TabDlg.Tests
{
    /// <summary>Calls SSTabClass as its user does; the control behind it is the stand-in.</summary>
    public class SSTabClassTests
    {
        /// <summary>
        /// A static constructor runs before the first instance's field initializer, so the factory
        /// is registered before any SSTabClass is created here.
        /// </summary>
        static SSTabClassTests() { SSTabControl.Register(); }

        readonly SSTabClass tabs = new SSTabClass();

        /// <summary>
        /// This holds only while the field's SSTabClass is the newest one; creating another before
        /// reading it would return that one's control.
        /// </summary>
        SSTabControl Control => SSTabControl.Created.Last();

        [Fact]
        public void CreatesItsOwnControl()
        {
            // Comparing the counts before and after shows that one new SSTabClass makes exactly
            // one control, e.g. 5 before gives 6 after.
            int before = SSTabControl.Created.Count;
            Assert.NotNull(new SSTabClass());
            Assert.Equal(before + 1, SSTabControl.Created.Count);
        }

        [Fact]
        public void TabCaptionsAreKeptPerTabAndPerControl()
        {
            // The second instance has a control of its own, so index 0 holds "General" on one and
            // "Other" on the other.
            var other = new SSTabClass();
            tabs.set_TabCaption(0, "General");
            tabs.set_TabCaption(1, "Advanced");
            other.set_TabCaption(0, "Other");
            Assert.Equal("General", tabs.get_TabCaption(0));
            Assert.Equal("Advanced", tabs.get_TabCaption(1));
            Assert.Equal("Other", other.get_TabCaption(0));
        }

        [Fact]
        public void TabEnabledIsKeptPerTab()
        {
            tabs.set_TabEnabled(1, false);
            tabs.set_TabEnabled(2, true);
            Assert.False(tabs.get_TabEnabled(1));
            Assert.True(tabs.get_TabEnabled(2));
        }

        [Fact]
        public void TabPicturesAreKeptPerTab()
        {
            // Tab 0 is set with set_ and tab 1 with let_, to show that both write to the per-index
            // slot the getter reads; Assert.Same requires the very object back.
            Picture first = new Picture(1), second = new Picture(2);
            tabs.set_TabPicture(0, first);
            tabs.let_TabPicture(1, second);
            Assert.Same(first, tabs.get_TabPicture(0));
            Assert.Same(second, tabs.get_TabPicture(1));
        }

        [Fact]
        public void PictureAndMouseIconReachTheControl()
        {
            Picture picture = new Picture(3), icon = new Picture(4);
            tabs.let_Picture(picture);
            tabs.let_MouseIcon(icon);
            Assert.Same(picture, Control.Picture);
            Assert.Same(icon, Control.MouseIcon);
        }

        [Fact]
        public void OLEDragAndAboutBoxReachTheControl()
        {
            tabs.OLEDrag();
            tabs.AboutBox();
            tabs.AboutBox();
            Assert.Equal(1, Control.OLEDragCalls);
            Assert.Equal(2, Control.AboutBoxCalls);
        }
    }
}
