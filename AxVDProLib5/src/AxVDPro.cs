/*
 * Wraps one VDProLib5.VDPro component in a Windows Forms control and republishes the component's
 * events as .NET events on that control. The constructor creates the component and keeps it in a
 * private field for the control's lifetime. It then registers an AxVDProEventMulticaster built
 * around this control with that component. From then on, that object reports each component event
 * by calling one of the internal Raise methods, which pass the sender and argument object
 * unchanged to whatever handlers are subscribed. Callers reach the component through GetOcx and
 * listen through the public events; no other state is shared.
 */
namespace AxVDProLib5
{
    using System;
    using System.Windows.Forms;

    /// <summary>
    /// Hosts the VDPro drawing component. Its base is Control rather than AxHost, whose window and
    /// connection points cannot be created under Mono; the control creates the component itself and
    /// connects an AxVDProEventMulticaster to it, which raises each of the component's events here.
    /// </summary>
    public class AxVDPro : Control
    {
        /// <summary>
        /// Holds the component for the control's whole life; it is assigned only in the
        /// constructor, so every GetOcx call returns this same instance and every Raise call traces
        /// back to events from it.
        /// </summary>
        private VDProLib5.VDPro ocx;

        /// <summary>
        /// Any event the component raises before a caller has subscribed reaches a Raise method
        /// with no handlers and is dropped, not queued.
        /// </summary>
        public AxVDPro()
        {
            // The component must exist before Advise can be called on it; if its construction
            // throws, the exception leaves this constructor and no control object is returned.
            ocx = new VDProLib5.VDPro();
            // Passing this lets the multicaster call the internal Raise methods of this particular
            // control; this class keeps no reference of its own to the multicaster.
            ocx.Advise(new AxVDProEventMulticaster(this));
        }

        /// <summary>
        /// Returns the component typed as object, so callers must cast it to VDProLib5.VDPro to use
        /// its members; it is the instance the constructor created, never a new one.
        /// </summary>
        public object GetOcx()
        {
            return ocx;
        }

        /// <summary>
        /// EventHandler is used here and for the other events whose component event carries no
        /// values; whatever EventArgs the Raise method receives reaches handlers as is.
        /// </summary>
        public event EventHandler OnDblClick;
        /// <summary>
        /// Each Raise method is internal, so only code in this assembly can fire the public event;
        /// handlers receive the sender given by the caller, which need not be this control.
        /// </summary>
        internal void RaiseOnDblClick(object sender, EventArgs e)
        {
            // The null test skips the call when nobody has subscribed, which would otherwise throw
            // NullReferenceException. With several handlers, the delegate calls them in
            // subscription order on the same argument object. An exception from one handler stops
            // the rest and propagates to the caller of the Raise method.
            if (OnDblClick != null) OnDblClick(sender, e);
        }

        /// <summary>
        /// The argument object is a class instance, so a handler that writes its public fields,
        /// such as cancel, changes the very object that the caller of RaiseOnJobMouseDown still
        /// holds and can read after the call returns. Later handlers also see earlier handlers'
        /// writes. The same holds for every event below that carries an argument object.
        /// </summary>
        public event _DVdrawEvents_JobMouseDownEventHandler OnJobMouseDown;
        internal void RaiseOnJobMouseDown(object sender, _DVdrawEvents_JobMouseDownEvent e)
        {
            if (OnJobMouseDown != null) OnJobMouseDown(sender, e);
        }

        public event _DVdrawEvents_JobKeyDownEventHandler OnJobKeyDown;
        internal void RaiseOnJobKeyDown(object sender, _DVdrawEvents_JobKeyDownEvent e)
        {
            if (OnJobKeyDown != null) OnJobKeyDown(sender, e);
        }

        public event _DVdrawEvents_JobKeyPressEventHandler OnJobKeyPress;
        internal void RaiseOnJobKeyPress(object sender, _DVdrawEvents_JobKeyPressEvent e)
        {
            if (OnJobKeyPress != null) OnJobKeyPress(sender, e);
        }

        public event _DVdrawEvents_JobLoopEventHandler OnJobLoop;
        internal void RaiseOnJobLoop(object sender, _DVdrawEvents_JobLoopEvent e)
        {
            if (OnJobLoop != null) OnJobLoop(sender, e);
        }

        /// <summary>
        /// Its argument carries both a double value and a string textString, so handlers can read
        /// or replace either.
        /// </summary>
        public event _DVdrawEvents_UpdateDlgDataEventHandler OnUpdateDlgData;
        internal void RaiseOnUpdateDlgData(object sender, _DVdrawEvents_UpdateDlgDataEvent e)
        {
            if (OnUpdateDlgData != null) OnUpdateDlgData(sender, e);
        }

        /// <summary>
        /// Named with an Event suffix because Control already has a protected OnCreateControl
        /// method, which a member named OnCreateControl would hide; the same applies to the mouse
        /// and key events below that end in Event.
        /// </summary>
        public event EventHandler OnCreateControlEvent;
        internal void RaiseOnCreateControlEvent(object sender, EventArgs e)
        {
            if (OnCreateControlEvent != null) OnCreateControlEvent(sender, e);
        }

        public event EventHandler OnBeforeOpenDocument;
        internal void RaiseOnBeforeOpenDocument(object sender, EventArgs e)
        {
            if (OnBeforeOpenDocument != null) OnBeforeOpenDocument(sender, e);
        }

        public event EventHandler OnAfterOpenDocument;
        internal void RaiseOnAfterOpenDocument(object sender, EventArgs e)
        {
            if (OnAfterOpenDocument != null) OnAfterOpenDocument(sender, e);
        }

        /// <summary>
        /// The percent arrives as a short, with a cancel field beside it in the same argument
        /// object.
        /// </summary>
        public event _DVdrawEvents_ProgressBarPercentEventHandler OnProgressBarPercent;
        internal void RaiseOnProgressBarPercent(object sender, _DVdrawEvents_ProgressBarPercentEvent e)
        {
            if (OnProgressBarPercent != null) OnProgressBarPercent(sender, e);
        }

        public event _DVdrawEvents_AfterAddEntityEventHandler OnAfterAddEntity;
        internal void RaiseOnAfterAddEntity(object sender, _DVdrawEvents_AfterAddEntityEvent e)
        {
            if (OnAfterAddEntity != null) OnAfterAddEntity(sender, e);
        }

        public event _DVdrawEvents_FilterPointEventHandler OnFilterPoint;
        internal void RaiseOnFilterPoint(object sender, _DVdrawEvents_FilterPointEvent e)
        {
            if (OnFilterPoint != null) OnFilterPoint(sender, e);
        }

        public event _DVdrawEvents_CommandActionDrawEventHandler OnCommandActionDraw;
        internal void RaiseOnCommandActionDraw(object sender, _DVdrawEvents_CommandActionDrawEvent e)
        {
            if (OnCommandActionDraw != null) OnCommandActionDraw(sender, e);
        }

        public event _DVdrawEvents_TimerEventHandler OnTimer;
        internal void RaiseOnTimer(object sender, _DVdrawEvents_TimerEvent e)
        {
            if (OnTimer != null) OnTimer(sender, e);
        }

        public event EventHandler OnScreenPaint;
        internal void RaiseOnScreenPaint(object sender, EventArgs e)
        {
            if (OnScreenPaint != null) OnScreenPaint(sender, e);
        }

        public event _DVdrawEvents_VDDragEnterExEventHandler OnVDDragEnterEx;
        internal void RaiseOnVDDragEnterEx(object sender, _DVdrawEvents_VDDragEnterExEvent e)
        {
            if (OnVDDragEnterEx != null) OnVDDragEnterEx(sender, e);
        }

        public event _DVdrawEvents_VDDragOverExEventHandler OnVDDragOverEx;
        internal void RaiseOnVDDragOverEx(object sender, _DVdrawEvents_VDDragOverExEvent e)
        {
            if (OnVDDragOverEx != null) OnVDDragOverEx(sender, e);
        }

        public event _DVdrawEvents_VDDragDropExEventHandler OnVDDragDropEx;
        internal void RaiseOnVDDragDropEx(object sender, _DVdrawEvents_VDDragDropExEvent e)
        {
            if (OnVDDragDropEx != null) OnVDDragDropEx(sender, e);
        }

        public event _DVdrawEvents_VDDragLeaveExEventHandler OnVDDragLeaveEx;
        internal void RaiseOnVDDragLeaveEx(object sender, _DVdrawEvents_VDDragLeaveExEvent e)
        {
            if (OnVDDragLeaveEx != null) OnVDDragLeaveEx(sender, e);
        }

        public event _DVdrawEvents_MoveGripPointsAtExEventHandler OnMoveGripPointsAtEx;
        internal void RaiseOnMoveGripPointsAtEx(object sender, _DVdrawEvents_MoveGripPointsAtExEvent e)
        {
            if (OnMoveGripPointsAtEx != null) OnMoveGripPointsAtEx(sender, e);
        }

        public event _DVdrawEvents_DrawGripsExEventHandler OnDrawGripsEx;
        internal void RaiseOnDrawGripsEx(object sender, _DVdrawEvents_DrawGripsExEvent e)
        {
            if (OnDrawGripsEx != null) OnDrawGripsEx(sender, e);
        }

        public event _DVdrawEvents_GetGripPointsEventHandler OnGetGripPoints;
        internal void RaiseOnGetGripPoints(object sender, _DVdrawEvents_GetGripPointsEvent e)
        {
            if (OnGetGripPoints != null) OnGetGripPoints(sender, e);
        }

        public event _DVdrawEvents_DrawOverAllEventHandler OnDrawOverAll;
        internal void RaiseOnDrawOverAll(object sender, _DVdrawEvents_DrawOverAllEvent e)
        {
            if (OnDrawOverAll != null) OnDrawOverAll(sender, e);
        }

        /// <summary>
        /// Its argument has no cancel field but does carry a bool, success, which handlers can
        /// overwrite like any other field.
        /// </summary>
        public event _DVdrawEvents_NeedFileConvertEventHandler OnNeedFileConvert;
        internal void RaiseOnNeedFileConvert(object sender, _DVdrawEvents_NeedFileConvertEvent e)
        {
            if (OnNeedFileConvert != null) OnNeedFileConvert(sender, e);
        }

        public event _DVdrawEvents_GetOpenFileFilterFormatEventHandler OnGetOpenFileFilterFormat;
        internal void RaiseOnGetOpenFileFilterFormat(object sender, _DVdrawEvents_GetOpenFileFilterFormatEvent e)
        {
            if (OnGetOpenFileFilterFormat != null) OnGetOpenFileFilterFormat(sender, e);
        }

        public event _DVdrawEvents_IsValidOpenFormatEventHandler OnIsValidOpenFormat;
        internal void RaiseOnIsValidOpenFormat(object sender, _DVdrawEvents_IsValidOpenFormatEvent e)
        {
            if (OnIsValidOpenFormat != null) OnIsValidOpenFormat(sender, e);
        }

        public event _DVdrawEvents_GetSaveFileFilterFormatEventHandler OnGetSaveFileFilterFormat;
        internal void RaiseOnGetSaveFileFilterFormat(object sender, _DVdrawEvents_GetSaveFileFilterFormatEvent e)
        {
            if (OnGetSaveFileFilterFormat != null) OnGetSaveFileFilterFormat(sender, e);
        }

        /// <summary>
        /// The password field of the argument is a plain public string, so a value a handler stores
        /// there stays on the object for anyone holding it afterwards.
        /// </summary>
        public event _DVdrawEvents_GetPasswordEventHandler OnGetPassword;
        internal void RaiseOnGetPassword(object sender, _DVdrawEvents_GetPasswordEvent e)
        {
            if (OnGetPassword != null) OnGetPassword(sender, e);
        }

        public event _DVdrawEvents_CommandIdEventHandler OnCommandId;
        internal void RaiseOnCommandId(object sender, _DVdrawEvents_CommandIdEvent e)
        {
            if (OnCommandId != null) OnCommandId(sender, e);
        }

        public event _DVdrawEvents_CoordMouseMoveEventHandler OnCoordMouseMove;
        internal void RaiseOnCoordMouseMove(object sender, _DVdrawEvents_CoordMouseMoveEvent e)
        {
            if (OnCoordMouseMove != null) OnCoordMouseMove(sender, e);
        }

        /// <summary>
        /// Reports only two double coordinates, unlike OnMouseDownEvent, whose argument also
        /// carries the button and shift values.
        /// </summary>
        public event _DVdrawEvents_LeftMouseButtonDownEventHandler OnLeftMouseButtonDown;
        internal void RaiseOnLeftMouseButtonDown(object sender, _DVdrawEvents_LeftMouseButtonDownEvent e)
        {
            if (OnLeftMouseButtonDown != null) OnLeftMouseButtonDown(sender, e);
        }

        /// <summary>
        /// Separate from Control.MouseDown: the inherited event still fires for this control's own
        /// window messages, while this one fires only when the component's event is relayed through
        /// RaiseOnMouseDownEvent.
        /// </summary>
        public event _DVdrawEvents_MouseDownEventHandler OnMouseDownEvent;
        internal void RaiseOnMouseDownEvent(object sender, _DVdrawEvents_MouseDownEvent e)
        {
            if (OnMouseDownEvent != null) OnMouseDownEvent(sender, e);
        }

        public event _DVdrawEvents_DrawEventHandler OnDraw;
        internal void RaiseOnDraw(object sender, _DVdrawEvents_DrawEvent e)
        {
            if (OnDraw != null) OnDraw(sender, e);
        }

        public event _DVdrawEvents_EntityDrawEventHandler OnEntityDraw;
        internal void RaiseOnEntityDraw(object sender, _DVdrawEvents_EntityDrawEvent e)
        {
            if (OnEntityDraw != null) OnEntityDraw(sender, e);
        }

        /// <summary>
        /// The Event suffix keeps the name apart from Control's protected OnMouseMove method;
        /// OnMouseUpEvent, OnMouseWheelEvent and the three key events follow the same rule.
        /// </summary>
        public event _DVdrawEvents_MouseMoveEventHandler OnMouseMoveEvent;
        internal void RaiseOnMouseMoveEvent(object sender, _DVdrawEvents_MouseMoveEvent e)
        {
            if (OnMouseMoveEvent != null) OnMouseMoveEvent(sender, e);
        }

        public event _DVdrawEvents_MouseUpEventHandler OnMouseUpEvent;
        internal void RaiseOnMouseUpEvent(object sender, _DVdrawEvents_MouseUpEvent e)
        {
            if (OnMouseUpEvent != null) OnMouseUpEvent(sender, e);
        }

        public event _DVdrawEvents_DrawAfterEntityEventHandler OnDrawAfterEntity;
        internal void RaiseOnDrawAfterEntity(object sender, _DVdrawEvents_DrawAfterEntityEvent e)
        {
            if (OnDrawAfterEntity != null) OnDrawAfterEntity(sender, e);
        }

        public event _DVdrawEvents_DrawAfterEventHandler OnDrawAfter;
        internal void RaiseOnDrawAfter(object sender, _DVdrawEvents_DrawAfterEvent e)
        {
            if (OnDrawAfter != null) OnDrawAfter(sender, e);
        }

        public event EventHandler OnReadyStateChange;
        internal void RaiseOnReadyStateChange(object sender, EventArgs e)
        {
            if (OnReadyStateChange != null) OnReadyStateChange(sender, e);
        }

        public event _DVdrawEvents_JobStartEventHandler OnJobStart;
        internal void RaiseOnJobStart(object sender, _DVdrawEvents_JobStartEvent e)
        {
            if (OnJobStart != null) OnJobStart(sender, e);
        }

        public event _DVdrawEvents_JobEndEventHandler OnJobEnd;
        internal void RaiseOnJobEnd(object sender, _DVdrawEvents_JobEndEvent e)
        {
            if (OnJobEnd != null) OnJobEnd(sender, e);
        }

        public event _DVdrawEvents_JobErrorEventHandler OnJobError;
        internal void RaiseOnJobError(object sender, _DVdrawEvents_JobErrorEvent e)
        {
            if (OnJobError != null) OnJobError(sender, e);
        }

        public event _DVdrawEvents_JobPromptEventHandler OnJobPrompt;
        internal void RaiseOnJobPrompt(object sender, _DVdrawEvents_JobPromptEvent e)
        {
            if (OnJobPrompt != null) OnJobPrompt(sender, e);
        }

        public event _DVdrawEvents_DefaultDimTxtEventHandler OnDefaultDimTxt;
        internal void RaiseOnDefaultDimTxt(object sender, _DVdrawEvents_DefaultDimTxtEvent e)
        {
            if (OnDefaultDimTxt != null) OnDefaultDimTxt(sender, e);
        }

        public event _DVdrawEvents_DrawBackgroundEventHandler OnDrawBackground;
        internal void RaiseOnDrawBackground(object sender, _DVdrawEvents_DrawBackgroundEvent e)
        {
            if (OnDrawBackground != null) OnDrawBackground(sender, e);
        }

        /// <summary>
        /// The argument's size values are shorts, so handlers see them only within -32768 to 32767.
        /// </summary>
        public event _DVdrawEvents_SizeWindowEventHandler OnSizeWindow;
        internal void RaiseOnSizeWindow(object sender, _DVdrawEvents_SizeWindowEvent e)
        {
            if (OnSizeWindow != null) OnSizeWindow(sender, e);
        }

        public event _DVdrawEvents_ChangeCoordEventHandler OnChangeCoord;
        internal void RaiseOnChangeCoord(object sender, _DVdrawEvents_ChangeCoordEvent e)
        {
            if (OnChangeCoord != null) OnChangeCoord(sender, e);
        }

        public event _DVdrawEvents_MouseWheelEventHandler OnMouseWheelEvent;
        internal void RaiseOnMouseWheelEvent(object sender, _DVdrawEvents_MouseWheelEvent e)
        {
            if (OnMouseWheelEvent != null) OnMouseWheelEvent(sender, e);
        }

        public event _DVdrawEvents_FilterFigureEventHandler OnFilterFigure;
        internal void RaiseOnFilterFigure(object sender, _DVdrawEvents_FilterFigureEvent e)
        {
            if (OnFilterFigure != null) OnFilterFigure(sender, e);
        }

        /// <summary>
        /// OnAfterModify's argument carries only the figure and modificationType, while
        /// OnBeforeModify's below adds newValue and exValue as object plus a cancel field.
        /// </summary>
        public event _DVdrawEvents_AfterModifyEventHandler OnAfterModify;
        internal void RaiseOnAfterModify(object sender, _DVdrawEvents_AfterModifyEvent e)
        {
            if (OnAfterModify != null) OnAfterModify(sender, e);
        }

        public event _DVdrawEvents_BeforeModifyEventHandler OnBeforeModify;
        internal void RaiseOnBeforeModify(object sender, _DVdrawEvents_BeforeModifyEvent e)
        {
            if (OnBeforeModify != null) OnBeforeModify(sender, e);
        }

        public event _DVdrawEvents_NoFileFindEventHandler OnNoFileFind;
        internal void RaiseOnNoFileFind(object sender, _DVdrawEvents_NoFileFindEvent e)
        {
            if (OnNoFileFind != null) OnNoFileFind(sender, e);
        }

        public event _DVdrawEvents_OpenURLEventHandler OnOpenURL;
        internal void RaiseOnOpenURL(object sender, _DVdrawEvents_OpenURLEvent e)
        {
            if (OnOpenURL != null) OnOpenURL(sender, e);
        }

        /// <summary>
        /// OnAddEntity's argument has a cancel field; OnAfterAddEntity's, above, has only the
        /// entity.
        /// </summary>
        public event _DVdrawEvents_AddEntityEventHandler OnAddEntity;
        internal void RaiseOnAddEntity(object sender, _DVdrawEvents_AddEntityEvent e)
        {
            if (OnAddEntity != null) OnAddEntity(sender, e);
        }

        public event _DVdrawEvents_EraseEntityEventHandler OnEraseEntity;
        internal void RaiseOnEraseEntity(object sender, _DVdrawEvents_EraseEntityEvent e)
        {
            if (OnEraseEntity != null) OnEraseEntity(sender, e);
        }

        public event _DVdrawEvents_ScrollViewEventHandler OnScrollView;
        internal void RaiseOnScrollView(object sender, _DVdrawEvents_ScrollViewEvent e)
        {
            if (OnScrollView != null) OnScrollView(sender, e);
        }

        /// <summary>
        /// Besides the Ex drag events above, there are two drag events whose arguments use int
        /// format and effect values and an object payload instead of a vdDataObject.
        /// </summary>
        public event _DVdrawEvents_VDDragDropEventHandler OnVDDragDrop;
        internal void RaiseOnVDDragDrop(object sender, _DVdrawEvents_VDDragDropEvent e)
        {
            if (OnVDDragDrop != null) OnVDDragDrop(sender, e);
        }

        public event _DVdrawEvents_VDDragOverEventHandler OnVDDragOver;
        internal void RaiseOnVDDragOver(object sender, _DVdrawEvents_VDDragOverEvent e)
        {
            if (OnVDDragOver != null) OnVDDragOver(sender, e);
        }

        public event _DVdrawEvents_KeyDownEventHandler OnKeyDownEvent;
        internal void RaiseOnKeyDownEvent(object sender, _DVdrawEvents_KeyDownEvent e)
        {
            if (OnKeyDownEvent != null) OnKeyDownEvent(sender, e);
        }

        public event _DVdrawEvents_KeyPressEventHandler OnKeyPressEvent;
        internal void RaiseOnKeyPressEvent(object sender, _DVdrawEvents_KeyPressEvent e)
        {
            if (OnKeyPressEvent != null) OnKeyPressEvent(sender, e);
        }

        /// <summary>
        /// A new relayed event follows this same pattern: an argument class, a public event and an
        /// internal Raise method that tests for null before invoking.
        /// </summary>
        public event _DVdrawEvents_KeyUpEventHandler OnKeyUpEvent;
        internal void RaiseOnKeyUpEvent(object sender, _DVdrawEvents_KeyUpEvent e)
        {
            if (OnKeyUpEvent != null) OnKeyUpEvent(sender, e);
        }
    }
}
