/*
 * Relays events from the VDPro drawing component, which arrive through the _DVdrawEvents
 * interface, to the AxVDPro wrapper that owns this object. Each interface method packs its
 * arguments into a matching event object, or into a new EventArgs when it has none, and passes it
 * to the parent's RaiseOn method, with the parent as sender. Once that call returns, every
 * by-reference argument is refilled from the event object's field of the same name, so values a
 * handler sets (cancel flags, coordinates, strings, drop effects) reach the caller. The only state
 * is the parent reference set at construction. The delegate types at the end pair a sender with
 * each event object type.
 */
namespace AxVDProLib5
{
    using System;
    using System.Runtime.InteropServices;
    using VDProLib5;

    /// <summary>
    /// ClassInterfaceType.None stops interop from generating a class interface, so COM callers
    /// reach this object only through the interfaces it implements, here _DVdrawEvents.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    public class AxVDProEventMulticaster : _DVdrawEvents
    {
        /// <summary>
        /// Every event method dereferences this field without a check, so it must be non-null
        /// before the first event arrives, or that event throws a NullReferenceException.
        /// </summary>
        private AxVDPro parent;
        /// <summary>
        /// The parent is stored as given and also passed as the sender of every event this object
        /// raises.
        /// </summary>
        public AxVDProEventMulticaster(AxVDPro parent)
        {
            this.parent = parent;
        }
        
        /// <summary>
        /// Parameterless events get a fresh EventArgs each time and return nothing to the caller.
        /// </summary>
        virtual public void DblClick()
        {
            EventArgs e = new EventArgs();
            parent.RaiseOnDblClick(parent, e);
        }
    
        /// <summary>
        /// Only cancel is by reference, so it is the only value copied back; jobID, button, shift,
        /// x and y flow one way into the event object.
        /// </summary>
        virtual public void JobMouseDown (int jobID, short button, short shift, double x, double y, ref short cancel)
        {
            _DVdrawEvents_JobMouseDownEvent e = new _DVdrawEvents_JobMouseDownEvent(jobID, button, shift, x, y, cancel);
            parent.RaiseOnJobMouseDown(parent, e);
            // The copy-back must follow the raise call: done earlier, it would return the incoming
            // cancel value and discard any handler's choice. For example, a caller passing 0 gets
            // back 1 if a handler sets e.cancel to 1.
            cancel = e.cancel;
        }
        /// <summary>
        /// keyCode and cancel both round-trip through the event object, so a handler can replace
        /// the key code as well as cancel; shift is input only.
        /// </summary>
        virtual public void JobKeyDown (int jobID, ref short keyCode, short shift, ref short cancel)
        {
            _DVdrawEvents_JobKeyDownEvent e = new _DVdrawEvents_JobKeyDownEvent(jobID, keyCode, shift, cancel);
            parent.RaiseOnJobKeyDown(parent, e);
            keyCode = e.keyCode;
            cancel = e.cancel;
        }
        /// <summary>
        /// keyAscii is read back from e.keyAscii, so a handler can swap the typed character as well
        /// as setting cancel.
        /// </summary>
        virtual public void JobKeyPress (int jobID, ref short keyAscii, ref short cancel)
        {
            _DVdrawEvents_JobKeyPressEvent e = new _DVdrawEvents_JobKeyPressEvent(jobID, keyAscii, cancel);
            parent.RaiseOnJobKeyPress(parent, e);
            keyAscii = e.keyAscii;
            cancel = e.cancel;
        }
        /// <summary>
        /// Only the cancel flag comes back from a job loop notification.
        /// </summary>
        virtual public void JobLoop (int jobID, ref short cancel)
        {
            _DVdrawEvents_JobLoopEvent e = new _DVdrawEvents_JobLoopEvent(jobID, cancel);
            parent.RaiseOnJobLoop(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// dlgItemID and saveAndValidateFlag are input only, while value, textString and cancel are
        /// each refilled from the event object after the raise.
        /// </summary>
        virtual public void UpdateDlgData(int dlgItemID, short saveAndValidateFlag, ref double value, ref string textString, ref short cancel)
        {
            _DVdrawEvents_UpdateDlgDataEvent e = new _DVdrawEvents_UpdateDlgDataEvent(dlgItemID, saveAndValidateFlag, value, textString, cancel);
            parent.RaiseOnUpdateDlgData(parent, e);
            value = e.value;
            textString = e.textString;
            cancel = e.cancel;
        }

        virtual public void CreateControl()
        {
            EventArgs e = new EventArgs();
            parent.RaiseOnCreateControlEvent(parent, e);
        }

        virtual public void BeforeOpenDocument()
        {
            EventArgs e = new EventArgs();
            parent.RaiseOnBeforeOpenDocument(parent, e);
        }

        virtual public void AfterOpenDocument()
        {
            EventArgs e = new EventArgs();
            parent.RaiseOnAfterOpenDocument(parent, e);
        }

        /// <summary>
        /// percent goes in as given; only cancel is returned, so handlers can stop the operation
        /// but cannot alter the reported percentage.
        /// </summary>
        virtual public void ProgressBarPercent(short percent, ref short cancel)
        {
            _DVdrawEvents_ProgressBarPercentEvent e = new _DVdrawEvents_ProgressBarPercentEvent(percent, cancel);
            parent.RaiseOnProgressBarPercent(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// No argument is by reference, so nothing is copied back; the entity is handed over as the
        /// same object the caller passed.
        /// </summary>
        virtual public void AfterAddEntity(vdPrimary entity)
        {
            _DVdrawEvents_AfterAddEntityEvent e = new _DVdrawEvents_AfterAddEntityEvent(entity);
            parent.RaiseOnAfterAddEntity(parent, e);
        }

        /// <summary>
        /// All three coordinates round-trip: if a handler sets e.x to 2.0 for an incoming x of 1.5,
        /// the caller sees x = 2.0, and y and z come back as whatever e.y and e.z then hold.
        /// </summary>
        virtual public void FilterPoint(ref double x, ref double y, ref double z)
        {
            _DVdrawEvents_FilterPointEvent e = new _DVdrawEvents_FilterPointEvent(x, y, z);
            parent.RaiseOnFilterPoint(parent, e);
            x = e.x;
            y = e.y;
            z = e.z;
        }

        /// <summary>
        /// The render object and both points are passed in as they are; cancel is the only value
        /// copied back.
        /// </summary>
        virtual public void CommandActionDraw(vdRender render, VdConstCmdActions action, vdxyz referencePoint, vdxyz currentPoint, ref short cancel)
        {
            _DVdrawEvents_CommandActionDrawEvent e = new _DVdrawEvents_CommandActionDrawEvent(render, action, referencePoint, currentPoint, cancel);
            parent.RaiseOnCommandActionDraw(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// timerid is input only and cancel is returned after the handlers run.
        /// </summary>
        virtual public void Timer(int timerid, ref short cancel)
        {
            _DVdrawEvents_TimerEvent e = new _DVdrawEvents_TimerEvent(timerid, cancel);
            parent.RaiseOnTimer(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// Screen paint carries no data in either direction.
        /// </summary>
        virtual public void ScreenPaint()
        {
            EventArgs e = new EventArgs();
            parent.RaiseOnScreenPaint(parent, e);
        }

        /// <summary>
        /// dropEffect and cancel are both refilled from the event object, so a handler can choose
        /// the drop effect shown on drag entry.
        /// </summary>
        virtual public void VDDragEnterEx(vdDataObject dataObject, double xpos, double ypos, double zPos, ref VdDropEffect dropEffect, ref short cancel)
        {
            _DVdrawEvents_VDDragEnterExEvent e = new _DVdrawEvents_VDDragEnterExEvent(dataObject, xpos, ypos, zPos, dropEffect, cancel);
            parent.RaiseOnVDDragEnterEx(parent, e);
            dropEffect = e.dropEffect;
            cancel = e.cancel;
        }

        /// <summary>
        /// Same round-trip as drag entry: dropEffect and cancel come back, the data object and
        /// position are input only.
        /// </summary>
        virtual public void VDDragOverEx(vdDataObject dataObject, double xpos, double ypos, double zPos, ref VdDropEffect dropEffect, ref short cancel)
        {
            _DVdrawEvents_VDDragOverExEvent e = new _DVdrawEvents_VDDragOverExEvent(dataObject, xpos, ypos, zPos, dropEffect, cancel);
            parent.RaiseOnVDDragOverEx(parent, e);
            dropEffect = e.dropEffect;
            cancel = e.cancel;
        }

        /// <summary>
        /// Unlike the enter and over events, dropEffect is a value parameter here, so only cancel
        /// is copied back to the caller.
        /// </summary>
        virtual public void VDDragDropEx(vdDataObject dataObject, double xpos, double ypos, double zPos, VdDropEffect dropEffect, ref short cancel)
        {
            _DVdrawEvents_VDDragDropExEvent e = new _DVdrawEvents_VDDragDropExEvent(dataObject, xpos, ypos, zPos, dropEffect, cancel);
            parent.RaiseOnVDDragDropEx(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// Drag leave returns nothing; the data object is passed in unchanged.
        /// </summary>
        virtual public void VDDragLeaveEx(vdDataObject dataObject)
        {
            _DVdrawEvents_VDDragLeaveExEvent e = new _DVdrawEvents_VDDragLeaveExEvent(dataObject);
            parent.RaiseOnVDDragLeaveEx(parent, e);
        }

        /// <summary>
        /// indexes is a by-reference object and is refilled from e.indexes along with cancel; dx,
        /// dy and dz are input only.
        /// </summary>
        virtual public void MoveGripPointsAtEx(vdFigure vdEntityObject, ref object indexes, double dx, double dy, double dz, ref short cancel)
        {
            _DVdrawEvents_MoveGripPointsAtExEvent e = new _DVdrawEvents_MoveGripPointsAtExEvent(vdEntityObject, indexes, dx, dy, dz, cancel);
            parent.RaiseOnMoveGripPointsAtEx(parent, e);
            indexes = e.indexes;
            cancel = e.cancel;
        }

        /// <summary>
        /// The figure and render object go in as given; only cancel is returned.
        /// </summary>
        virtual public void DrawGripsEx(vdFigure vdEntityObject, vdRender render, ref short cancel)
        {
            _DVdrawEvents_DrawGripsExEvent e = new _DVdrawEvents_DrawGripsExEvent(vdEntityObject, render, cancel);
            parent.RaiseOnDrawGripsEx(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// grips is a value parameter, so only cancel is copied back after the raise.
        /// </summary>
        virtual public void GetGripPoints(vdFigure vdEntityObject, vdxyzlist grips, ref short cancel)
        {
            _DVdrawEvents_GetGripPointsEvent e = new _DVdrawEvents_GetGripPointsEvent(vdEntityObject, grips, cancel);
            parent.RaiseOnGetGripPoints(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// Only cancel is copied back after the raise.
        /// </summary>
        virtual public void DrawOverAll(vdRender render, ref short cancel)
        {
            _DVdrawEvents_DrawOverAllEvent e = new _DVdrawEvents_DrawOverAllEvent(render, cancel);
            parent.RaiseOnDrawOverAll(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// fileToOpen, tempFileName and success are refilled from the event object; cadVer is input
        /// only.
        /// </summary>
        virtual public void NeedFileConvert(ref string fileToOpen, ref string tempFileName, VdConstFileVer cadVer, ref bool success)
        {
            _DVdrawEvents_NeedFileConvertEvent e = new _DVdrawEvents_NeedFileConvertEvent(fileToOpen, tempFileName, cadVer, success);
            parent.RaiseOnNeedFileConvert(parent, e);
            fileToOpen = e.fileToOpen;
            tempFileName = e.tempFileName;
            success = e.success;
        }

        /// <summary>
        /// The filter string is refilled from e.fileFilterFormats, so whatever the field holds
        /// after the handlers run is what the caller receives.
        /// </summary>
        virtual public void GetOpenFileFilterFormat(ref string fileFilterFormats)
        {
            _DVdrawEvents_GetOpenFileFilterFormatEvent e = new _DVdrawEvents_GetOpenFileFilterFormatEvent(fileFilterFormats);
            parent.RaiseOnGetOpenFileFilterFormat(parent, e);
            fileFilterFormats = e.fileFilterFormats;
        }

        /// <summary>
        /// Both the extension and the bvalid flag are copied back, so a handler can alter either
        /// one.
        /// </summary>
        virtual public void IsValidOpenFormat(ref string fileExtension, ref bool bvalid)
        {
            _DVdrawEvents_IsValidOpenFormatEvent e = new _DVdrawEvents_IsValidOpenFormatEvent(fileExtension, bvalid);
            parent.RaiseOnIsValidOpenFormat(parent, e);
            fileExtension = e.fileExtension;
            bvalid = e.bvalid;
        }

        /// <summary>
        /// Same round-trip as the open filter, using the save filter event object.
        /// </summary>
        virtual public void GetSaveFileFilterFormat(ref string fileFilterFormats)
        {
            _DVdrawEvents_GetSaveFileFilterFormatEvent e = new _DVdrawEvents_GetSaveFileFilterFormatEvent(fileFilterFormats);
            parent.RaiseOnGetSaveFileFilterFormat(parent, e);
            fileFilterFormats = e.fileFilterFormats;
        }

        /// <summary>
        /// drawingName, password and cancel are each copied back from the event object after the
        /// raise.
        /// </summary>
        virtual public void GetPassword(ref string drawingName, ref string password, ref short cancel)
        {
            _DVdrawEvents_GetPasswordEvent e = new _DVdrawEvents_GetPasswordEvent(drawingName, password, cancel);
            parent.RaiseOnGetPassword(parent, e);
            drawingName = e.drawingName;
            password = e.password;
            cancel = e.cancel;
        }

        /// <summary>
        /// The command id is input only; nothing is returned.
        /// </summary>
        virtual public void CommandId(int cmdid)
        {
            _DVdrawEvents_CommandIdEvent e = new _DVdrawEvents_CommandIdEvent(cmdid);
            parent.RaiseOnCommandId(parent, e);
        }

        /// <summary>
        /// Coordinate move notifications carry the position one way and return nothing.
        /// </summary>
        virtual public void CoordMouseMove(double xpos, double ypos)
        {
            _DVdrawEvents_CoordMouseMoveEvent e = new _DVdrawEvents_CoordMouseMoveEvent(xpos, ypos);
            parent.RaiseOnCoordMouseMove(parent, e);
        }

        /// <summary>
        /// The position is input only and nothing is copied back.
        /// </summary>
        virtual public void LeftMouseButtonDown(double xpos, double ypos)
        {
            _DVdrawEvents_LeftMouseButtonDownEvent e = new _DVdrawEvents_LeftMouseButtonDownEvent(xpos, ypos);
            parent.RaiseOnLeftMouseButtonDown(parent, e);
        }

        /// <summary>
        /// The parent method has an Event suffix here (RaiseOnMouseDownEvent), unlike the job
        /// variant; nothing is copied back.
        /// </summary>
        virtual public void MouseDown(short button, short shift, double x, double y)
        {
            _DVdrawEvents_MouseDownEvent e = new _DVdrawEvents_MouseDownEvent(button, shift, x, y);
            parent.RaiseOnMouseDownEvent(parent, e);
        }

        /// <summary>
        /// The render object is input only; cancel is the single value returned.
        /// </summary>
        virtual public void Draw(vdRender render, ref short cancel)
        {
            _DVdrawEvents_DrawEvent e = new _DVdrawEvents_DrawEvent(render, cancel);
            parent.RaiseOnDraw(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// The render object and figure are passed in; only cancel is copied back.
        /// </summary>
        virtual public void EntityDraw(vdRender render, vdFigure vdEntityObject, ref short cancel)
        {
            _DVdrawEvents_EntityDrawEvent e = new _DVdrawEvents_EntityDrawEvent(render, vdEntityObject, cancel);
            parent.RaiseOnEntityDraw(parent, e);
            cancel = e.cancel;
        }

        /// <summary>
        /// Mouse move returns nothing; all four values are input only.
        /// </summary>
        virtual public void MouseMove(short button, short shift, double x, double y)
        {
            _DVdrawEvents_MouseMoveEvent e = new _DVdrawEvents_MouseMoveEvent(button, shift, x, y);
            parent.RaiseOnMouseMoveEvent(parent, e);
        }

        /// <summary>
        /// Mouse up returns nothing; all four values are input only.
        /// </summary>
        virtual public void MouseUp(short button, short shift, double x, double y)
        {
            _DVdrawEvents_MouseUpEvent e = new _DVdrawEvents_MouseUpEvent(button, shift, x, y);
            parent.RaiseOnMouseUpEvent(parent, e);
        }

        /// <summary>
        /// No by-reference arguments, so this runs one way only.
        /// </summary>
        virtual public void DrawAfterEntity(vdRender render, vdFigure vdEntityObject)
        {
            _DVdrawEvents_DrawAfterEntityEvent e = new _DVdrawEvents_DrawAfterEntityEvent(render, vdEntityObject);
            parent.RaiseOnDrawAfterEntity(parent, e);
        }

        /// <summary>
        /// No by-reference arguments, so this runs one way only.
        /// </summary>
        virtual public void DrawAfter(vdRender render)
        {
            _DVdrawEvents_DrawAfterEvent e = new _DVdrawEvents_DrawAfterEvent(render);
            parent.RaiseOnDrawAfter(parent, e);
        }

        /// <summary>
        /// Carries no data either way; a new EventArgs is built for each call.
        /// </summary>
        virtual public void ReadyStateChange()
        {
            EventArgs e = new EventArgs();
            parent.RaiseOnReadyStateChange(parent, e);
        }
        /// <summary>
        /// The four job lifecycle methods share one shape: jobID and statusCode go in, and
        /// extraParam and cancel are refilled from the event object.
        /// </summary>
        virtual public void JobStart(int jobID, int statusCode, ref object extraParam, ref short cancel)
        {
            _DVdrawEvents_JobStartEvent e = new _DVdrawEvents_JobStartEvent(jobID, statusCode, extraParam, cancel);
            parent.RaiseOnJobStart(parent, e);
            extraParam = e.extraParam;
            cancel = e.cancel;
        }
        /// <summary>
        /// Same round-trip as job start: extraParam and cancel come back.
        /// </summary>
        virtual public void JobEnd(int jobID, int statusCode, ref object extraParam, ref short cancel)
        {
            _DVdrawEvents_JobEndEvent e = new _DVdrawEvents_JobEndEvent(jobID, statusCode, extraParam, cancel);
            parent.RaiseOnJobEnd(parent, e);
            extraParam = e.extraParam;
            cancel = e.cancel;
        }
        /// <summary>
        /// Same round-trip as job start: extraParam and cancel come back.
        /// </summary>
        virtual public void JobError(int jobID, int statusCode, ref object extraParam, ref short cancel)
        {
            _DVdrawEvents_JobErrorEvent e = new _DVdrawEvents_JobErrorEvent(jobID, statusCode, extraParam, cancel);
            parent.RaiseOnJobError(parent, e);
            extraParam = e.extraParam;
            cancel = e.cancel;
        }
        /// <summary>
        /// Same round-trip as job start: extraParam and cancel come back.
        /// </summary>
        virtual public void JobPrompt(int jobID, int statusCode, ref object extraParam, ref short cancel)
        {
            _DVdrawEvents_JobPromptEvent e = new _DVdrawEvents_JobPromptEvent(jobID, statusCode, extraParam, cancel);
            parent.RaiseOnJobPrompt(parent, e);
            extraParam = e.extraParam;
            cancel = e.cancel;
        }
        /// <summary>
        /// length is input only; dimText is refilled from e.dimText, so the caller receives
        /// whatever text the field holds after the raise.
        /// </summary>
        virtual public void DefaultDimTxt(double length, ref string dimText)
        {
            _DVdrawEvents_DefaultDimTxtEvent e = new _DVdrawEvents_DefaultDimTxtEvent(length, dimText);
            parent.RaiseOnDefaultDimTxt(parent, e);
            dimText = e.dimText;
        }
        /// <summary>
        /// Only cancel is copied back.
        /// </summary>
        virtual public void DrawBackground(vdRender render, ref short cancel)
        {
            _DVdrawEvents_DrawBackgroundEvent e = new _DVdrawEvents_DrawBackgroundEvent(render, cancel);
            parent.RaiseOnDrawBackground(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// cx and cy are input only; only cancel is returned.
        /// </summary>
        virtual public void SizeWindow(short cx, short cy, ref short cancel)
        {
            _DVdrawEvents_SizeWindowEvent e = new _DVdrawEvents_SizeWindowEvent(cx, cy, cancel);
            parent.RaiseOnSizeWindow(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// stype and the three coordinates are input only; newString is refilled from e.newString.
        /// </summary>
        virtual public void ChangeCoord(short stype, double x, double y, double z, ref string newString)
        {
            _DVdrawEvents_ChangeCoordEvent e = new _DVdrawEvents_ChangeCoordEvent(stype, x, y, z, newString);
            parent.RaiseOnChangeCoord(parent, e);
            newString = e.newString;
        }
        /// <summary>
        /// flags, delta and the position are input only; cancel is copied back.
        /// </summary>
        virtual public void MouseWheel(short flags, short delta, double xpos, double ypos, ref short cancel)
        {
            _DVdrawEvents_MouseWheelEvent e = new _DVdrawEvents_MouseWheelEvent(flags, delta, xpos, ypos, cancel);
            parent.RaiseOnMouseWheelEvent(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// jobID is a short here, while the other job events take an int; only cancel is returned.
        /// </summary>
        virtual public void FilterFigure(short jobID, vdFigure figure, ref short cancel)
        {
            _DVdrawEvents_FilterFigureEvent e = new _DVdrawEvents_FilterFigureEvent(jobID, figure, cancel);
            parent.RaiseOnFilterFigure(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// No by-reference arguments, so nothing comes back after a modification.
        /// </summary>
        virtual public void AfterModify(vdPrimary figure, short modificationType)
        {
            _DVdrawEvents_AfterModifyEvent e = new _DVdrawEvents_AfterModifyEvent(figure, modificationType);
            parent.RaiseOnAfterModify(parent, e);
        }
        /// <summary>
        /// newValue, exValue and cancel are all refilled from the event object, so a handler can
        /// alter the values as well as cancelling.
        /// </summary>
        virtual public void BeforeModify(vdPrimary figure, short modificationType, ref object newValue, ref object exValue, ref short cancel)
        {
            _DVdrawEvents_BeforeModifyEvent e = new _DVdrawEvents_BeforeModifyEvent(figure, modificationType, newValue, exValue, cancel);
            parent.RaiseOnBeforeModify(parent, e);
            newValue = e.newValue;
            exValue = e.exValue;
            cancel = e.cancel;
        }
        /// <summary>
        /// fileName and retvalue are both copied back after the raise.
        /// </summary>
        virtual public void NoFileFind(ref string fileName, ref short retvalue)
        {
            _DVdrawEvents_NoFileFindEvent e = new _DVdrawEvents_NoFileFindEvent(fileName, retvalue);
            parent.RaiseOnNoFileFind(parent, e);
            fileName = e.fileName;
            retvalue = e.retvalue;
        }
        /// <summary>
        /// uRLname and cancel are both copied back, so a handler can change the name as well as
        /// cancelling.
        /// </summary>
        virtual public void OpenURL(ref string uRLname, ref short cancel)
        {
            _DVdrawEvents_OpenURLEvent e = new _DVdrawEvents_OpenURLEvent(uRLname, cancel);
            parent.RaiseOnOpenURL(parent, e);
            uRLname = e.uRLname;
            cancel = e.cancel;
        }
        /// <summary>
        /// The entity is input only; only cancel is copied back.
        /// </summary>
        virtual public void AddEntity(vdPrimary entity, ref short cancel)
        {
            _DVdrawEvents_AddEntityEvent e = new _DVdrawEvents_AddEntityEvent(entity, cancel);
            parent.RaiseOnAddEntity(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// The entity is input only; only cancel is copied back.
        /// </summary>
        virtual public void EraseEntity(vdPrimary entity, ref short cancel)
        {
            _DVdrawEvents_EraseEntityEvent e = new _DVdrawEvents_EraseEntityEvent(entity, cancel);
            parent.RaiseOnEraseEntity(parent, e);
            cancel = e.cancel;
        }
        /// <summary>
        /// dx and dy round-trip with cancel, so a handler can change the scroll offsets.
        /// </summary>
        virtual public void ScrollView(ref double dx, ref double dy, ref short cancel)
        {
            _DVdrawEvents_ScrollViewEvent e = new _DVdrawEvents_ScrollViewEvent(dx, dy, cancel);
            parent.RaiseOnScrollView(parent, e);
            dx = e.dx;
            dy = e.dy;
            cancel = e.cancel;
        }
        /// <summary>
        /// No by-reference arguments: format, data, effect and the position flow one way only.
        /// </summary>
        virtual public void VDDragDrop(int format, object data, int effect, double xpos, double ypos)
        {
            _DVdrawEvents_VDDragDropEvent e = new _DVdrawEvents_VDDragDropEvent(format, data, effect, xpos, ypos);
            parent.RaiseOnVDDragDrop(parent, e);
        }
        /// <summary>
        /// effect is the single value copied back; format, data, keystate and the position are
        /// input only.
        /// </summary>
        virtual public void VDDragOver(int format, object data, int keystate, double xpos, double ypos, ref int effect)
        {
            _DVdrawEvents_VDDragOverEvent e = new _DVdrawEvents_VDDragOverEvent(format, data, keystate, xpos, ypos, effect);
            parent.RaiseOnVDDragOver(parent, e);
            effect = e.effect;
        }
        /// <summary>
        /// keyCode is refilled from e.keyCode, while shift is input only.
        /// </summary>
        virtual public void KeyDown(ref short keyCode, short shift)
        {
            _DVdrawEvents_KeyDownEvent e = new _DVdrawEvents_KeyDownEvent(keyCode, shift);
            parent.RaiseOnKeyDownEvent(parent, e);
            keyCode = e.keyCode;
        }
        /// <summary>
        /// keyAscii is refilled from e.keyAscii after the raise.
        /// </summary>
        virtual public void KeyPress(ref short keyAscii)
        {
            _DVdrawEvents_KeyPressEvent e = new _DVdrawEvents_KeyPressEvent(keyAscii);
            parent.RaiseOnKeyPressEvent(parent, e);
            keyAscii = e.keyAscii;
        }
        /// <summary>
        /// keyCode is refilled from e.keyCode, while shift is input only.
        /// </summary>
        virtual public void KeyUp(ref short keyCode, short shift)
        {
            _DVdrawEvents_KeyUpEvent e = new _DVdrawEvents_KeyUpEvent(keyCode, shift);
            parent.RaiseOnKeyUpEvent(parent, e);
            keyCode = e.keyCode;
        }
    }

    #region Delegate Classes

    /// <summary>
    /// Each delegate pairs an object sender with one event object type from the methods above; the
    /// sender passed by this class is always the parent wrapper.
    /// </summary>
    public delegate void _DVdrawEvents_AddEntityEventHandler(object sender, _DVdrawEvents_AddEntityEvent e);

    public delegate void _DVdrawEvents_AfterAddEntityEventHandler(object sender, _DVdrawEvents_AfterAddEntityEvent e);

    public delegate void _DVdrawEvents_AfterModifyEventHandler(object sender, _DVdrawEvents_AfterModifyEvent e);

    public delegate void _DVdrawEvents_BeforeModifyEventHandler(object sender, _DVdrawEvents_BeforeModifyEvent e);

    public delegate void _DVdrawEvents_ChangeCoordEventHandler(object sender, _DVdrawEvents_ChangeCoordEvent e);

    public delegate void _DVdrawEvents_CommandActionDrawEventHandler(object sender, _DVdrawEvents_CommandActionDrawEvent e);

    public delegate void _DVdrawEvents_CommandIdEventHandler(object sender, _DVdrawEvents_CommandIdEvent e);

    public delegate void _DVdrawEvents_CoordMouseMoveEventHandler(object sender, _DVdrawEvents_CoordMouseMoveEvent e);

    public delegate void _DVdrawEvents_DefaultDimTxtEventHandler(object sender, _DVdrawEvents_DefaultDimTxtEvent e);

    public delegate void _DVdrawEvents_DrawAfterEntityEventHandler(object sender, _DVdrawEvents_DrawAfterEntityEvent e);

    public delegate void _DVdrawEvents_DrawAfterEventHandler(object sender, _DVdrawEvents_DrawAfterEvent e);

    public delegate void _DVdrawEvents_DrawBackgroundEventHandler(object sender, _DVdrawEvents_DrawBackgroundEvent e);

    public delegate void _DVdrawEvents_DrawEventHandler(object sender, _DVdrawEvents_DrawEvent e);

    public delegate void _DVdrawEvents_DrawGripsExEventHandler(object sender, _DVdrawEvents_DrawGripsExEvent e);

    public delegate void _DVdrawEvents_DrawOverAllEventHandler(object sender, _DVdrawEvents_DrawOverAllEvent e);

    public delegate void _DVdrawEvents_EntityDrawEventHandler(object sender, _DVdrawEvents_EntityDrawEvent e);

    public delegate void _DVdrawEvents_EraseEntityEventHandler(object sender, _DVdrawEvents_EraseEntityEvent e);

    public delegate void _DVdrawEvents_FilterFigureEventHandler(object sender, _DVdrawEvents_FilterFigureEvent e);

    public delegate void _DVdrawEvents_FilterPointEventHandler(object sender, _DVdrawEvents_FilterPointEvent e);

    public delegate void _DVdrawEvents_GetGripPointsEventHandler(object sender, _DVdrawEvents_GetGripPointsEvent e);

    public delegate void _DVdrawEvents_GetOpenFileFilterFormatEventHandler(object sender, _DVdrawEvents_GetOpenFileFilterFormatEvent e);

    public delegate void _DVdrawEvents_GetPasswordEventHandler(object sender, _DVdrawEvents_GetPasswordEvent e);

    public delegate void _DVdrawEvents_GetSaveFileFilterFormatEventHandler(object sender, _DVdrawEvents_GetSaveFileFilterFormatEvent e);

    public delegate void _DVdrawEvents_IsValidOpenFormatEventHandler(object sender, _DVdrawEvents_IsValidOpenFormatEvent e);

    public delegate void _DVdrawEvents_JobEndEventHandler(object sender, _DVdrawEvents_JobEndEvent e);

    public delegate void _DVdrawEvents_JobErrorEventHandler(object sender, _DVdrawEvents_JobErrorEvent e);

    public delegate void _DVdrawEvents_JobKeyDownEventHandler(object sender, _DVdrawEvents_JobKeyDownEvent e);

    public delegate void _DVdrawEvents_JobKeyPressEventHandler(object sender, _DVdrawEvents_JobKeyPressEvent e);

    public delegate void _DVdrawEvents_JobLoopEventHandler(object sender, _DVdrawEvents_JobLoopEvent e);

    public delegate void _DVdrawEvents_JobMouseDownEventHandler(object sender, _DVdrawEvents_JobMouseDownEvent e);

    public delegate void _DVdrawEvents_JobPromptEventHandler(object sender, _DVdrawEvents_JobPromptEvent e);

    public delegate void _DVdrawEvents_JobStartEventHandler(object sender, _DVdrawEvents_JobStartEvent e);

    public delegate void _DVdrawEvents_KeyDownEventHandler(object sender, _DVdrawEvents_KeyDownEvent e);

    public delegate void _DVdrawEvents_KeyPressEventHandler(object sender, _DVdrawEvents_KeyPressEvent e);

    public delegate void _DVdrawEvents_KeyUpEventHandler(object sender, _DVdrawEvents_KeyUpEvent e);

    public delegate void _DVdrawEvents_LeftMouseButtonDownEventHandler(object sender, _DVdrawEvents_LeftMouseButtonDownEvent e);

    public delegate void _DVdrawEvents_MouseDownEventHandler(object sender, _DVdrawEvents_MouseDownEvent e);

    public delegate void _DVdrawEvents_MouseMoveEventHandler(object sender, _DVdrawEvents_MouseMoveEvent e);

    public delegate void _DVdrawEvents_MouseUpEventHandler(object sender, _DVdrawEvents_MouseUpEvent e);

    public delegate void _DVdrawEvents_MouseWheelEventHandler(object sender, _DVdrawEvents_MouseWheelEvent e);

    public delegate void _DVdrawEvents_MoveGripPointsAtExEventHandler(object sender, _DVdrawEvents_MoveGripPointsAtExEvent e);

    public delegate void _DVdrawEvents_NeedFileConvertEventHandler(object sender, _DVdrawEvents_NeedFileConvertEvent e);

    public delegate void _DVdrawEvents_NoFileFindEventHandler(object sender, _DVdrawEvents_NoFileFindEvent e);

    public delegate void _DVdrawEvents_OpenURLEventHandler(object sender, _DVdrawEvents_OpenURLEvent e);

    public delegate void _DVdrawEvents_ProgressBarPercentEventHandler(object sender, _DVdrawEvents_ProgressBarPercentEvent e);

    public delegate void _DVdrawEvents_ScrollViewEventHandler(object sender, _DVdrawEvents_ScrollViewEvent e);

    public delegate void _DVdrawEvents_SizeWindowEventHandler(object sender, _DVdrawEvents_SizeWindowEvent e);

    public delegate void _DVdrawEvents_TimerEventHandler(object sender, _DVdrawEvents_TimerEvent e);

    public delegate void _DVdrawEvents_UpdateDlgDataEventHandler(object sender, _DVdrawEvents_UpdateDlgDataEvent e);

    public delegate void _DVdrawEvents_VDDragDropEventHandler(object sender, _DVdrawEvents_VDDragDropEvent e);

    public delegate void _DVdrawEvents_VDDragDropExEventHandler(object sender, _DVdrawEvents_VDDragDropExEvent e);

    public delegate void _DVdrawEvents_VDDragEnterExEventHandler(object sender, _DVdrawEvents_VDDragEnterExEvent e);

    public delegate void _DVdrawEvents_VDDragLeaveExEventHandler(object sender, _DVdrawEvents_VDDragLeaveExEvent e);

    public delegate void _DVdrawEvents_VDDragOverEventHandler(object sender, _DVdrawEvents_VDDragOverEvent e);

    /// <summary>
    /// Each delegate type here has one matching event object type in the methods above.
    /// </summary>
    public delegate void _DVdrawEvents_VDDragOverExEventHandler(object sender, _DVdrawEvents_VDDragOverExEvent e);
        
    #endregion
}
