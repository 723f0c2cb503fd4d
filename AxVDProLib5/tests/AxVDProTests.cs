/*
 * Checks that an AxVDPro control passes events raised by its VDPro component on to its own .NET
 * events. GetOcx gives the component, and Fire delivers one event call to it. Each handler should
 * see the control as sender and read the call's arguments from the event object. Whatever the
 * handler writes for a ref parameter should come back in the caller's variables.
 */
namespace AxVDProLib5.Tests
{
    using System;
    using VDProLib5;
    using Xunit;

    public class AxVDProTests
    {
        [Fact]
        public void HandlerAnswersTheComponentThroughANewControl()
        {
            AxVDPro control = new AxVDPro();
            object sender = null;
            // The password is built from the drawing name, so the later check on "secret-plan.vdf"
            // shows the incoming value reached the handler and the outgoing one came back.
            control.OnGetPassword += (s, e) => { sender = s; e.password = "secret-" + e.drawingName; e.cancel = 1; };
            string drawingName = "plan.vdf", password = null;
            short cancel = 0;
            ((VDPro)control.GetOcx()).Fire(sink => sink.GetPassword(ref drawingName, ref password, ref cancel));
            Assert.Same(control, sender);
            Assert.Equal("secret-plan.vdf", password);
            Assert.Equal(1, cancel);
        }

        [Fact]
        public void MulticasterCopiesInOutValuesBackAndNothingElse()
        {
            AxVDPro control = new AxVDPro();
            VDPro component = (VDPro)control.GetOcx();
            object sender = null;
            // DblClick carries no arguments, so only the sender can be checked.
            control.OnDblClick += (s, e) => sender = s;
            component.Fire(sink => sink.DblClick());
            Assert.Same(control, sender);

            control.OnNeedFileConvert += (s, e) => { e.fileToOpen += ".dwg"; e.tempFileName = "conv.tmp"; e.success = true; };
            string fileToOpen = "old", tempFileName = null;
            bool success = false;
            component.Fire(sink => sink.NeedFileConvert(ref fileToOpen, ref tempFileName, (VdConstFileVer)3, ref success));
            // Comparing one array checks all three ref values together: "old" plus ".dwg", the new
            // temporary name, and true.
            Assert.Equal(new object[] { "old.dwg", "conv.tmp", true }, new object[] { fileToOpen, tempFileName, success });

            VdDropEffect seen = 0;
            control.OnVDDragDropEx += (s, e) => { seen = e.dropEffect; e.dropEffect = (VdDropEffect)9; e.cancel = 1; };
            VdDropEffect dropEffect = (VdDropEffect)2;
            short cancel = 0;
            // dropEffect is passed by value, so the handler's 9 must not reach the local variable,
            // while cancel, passed by ref, must come back as 1.
            component.Fire(sink => sink.VDDragDropEx(null, 1, 2, 3, dropEffect, ref cancel));
            Assert.Equal((VdDropEffect)2, seen);
            Assert.Equal((VdDropEffect)2, dropEffect);
            Assert.Equal(1, cancel);

            control.OnUpdateDlgData += (s, e) => { e.textString = null; e.value = e.dlgItemID * 2.5; };
            string textString = "before";
            double value = 0;
            // cancel still holds 1 from the drop call and is left alone here. The new value is 4 *
            // 2.5 = 10, and the null the handler writes must replace "before", so a null is copied
            // back rather than skipped.
            component.Fire(sink => sink.UpdateDlgData(4, 1, ref value, ref textString, ref cancel));
            Assert.Null(textString);
            Assert.Equal(10.0, value);
        }
    }
}
