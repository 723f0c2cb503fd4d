/*
 * Defines one argument class for each component event that carries values; AxVDPro's events hand
 * an instance to every handler, and the object outlives the handler calls. Each class is a plain
 * holder whose constructor copies each argument into the field of the same name. All fields stay
 * public and writable, so handlers can read and overwrite the values, and whoever holds the object
 * sees the result afterwards. No class shares state with another or checks its inputs; null
 * references and any in-range numbers are stored as given. Several classes have identical fields
 * yet remain separate types, one per event.
 */
namespace AxVDProLib5
{
    using VDProLib5;

    // The event objects that AxVDProEventMulticaster fills: one public field for each value it
    // passes, named as the multicaster reads and writes it, and a constructor taking the values in
    // the multicaster's order.
    public class _DVdrawEvents_JobMouseDownEvent
    {
        /// <summary>
        /// jobID is an int here and in the other Job classes, unlike the short jobID of
        /// _DVdrawEvents_FilterFigureEvent.
        /// </summary>
        public int jobID;
        public short button;
        public short shift;
        public double x;
        public double y;
        /// <summary>
        /// cancel is stored as given; a handler can overwrite it, and the new value stays on this
        /// object for whoever reads it after the handlers have run. Every class below with a cancel
        /// field behaves the same way.
        /// </summary>
        public short cancel;
        public _DVdrawEvents_JobMouseDownEvent(int jobID, short button, short shift, double x, double y, short cancel)
        {
            // The this. prefix is required because each parameter has the same name as its field;
            // a bare jobID = jobID would assign the parameter to itself and leave the field at 0.
            this.jobID = jobID;
            this.button = button;
            this.shift = shift;
            // x and y are adjacent doubles, as button and shift are adjacent shorts. Swapping two
            // parameters of the same type therefore still compiles but stores each value in the
            // other's field, so the order has to stay matched to the callers.
            this.x = x;
            this.y = y;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_JobKeyDownEvent
    {
        public int jobID;
        public short keyCode;
        public short shift;
        public short cancel;
        /// <summary>
        /// For example, new _DVdrawEvents_JobKeyDownEvent(3, 10, 0, 0) leaves jobID 3, keyCode 10,
        /// shift 0 and cancel 0, each copied in parameter order.
        /// </summary>
        public _DVdrawEvents_JobKeyDownEvent(int jobID, short keyCode, short shift, short cancel)
        {
            this.jobID = jobID;
            this.keyCode = keyCode;
            this.shift = shift;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_JobKeyPressEvent
    {
        public int jobID;
        public short keyAscii;
        public short cancel;
        /// <summary>
        /// Holds keyAscii as a short, so values from -32768 to 32767 fit; nothing here checks that
        /// the value is a printable character.
        /// </summary>
        public _DVdrawEvents_JobKeyPressEvent(int jobID, short keyAscii, short cancel)
        {
            this.jobID = jobID;
            this.keyAscii = keyAscii;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_JobLoopEvent
    {
        public int jobID;
        public short cancel;
        /// <summary>
        /// The smallest of the Job classes: only the job number and a cancel field, with no
        /// coordinates or key data.
        /// </summary>
        public _DVdrawEvents_JobLoopEvent(int jobID, short cancel)
        {
            this.jobID = jobID;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_UpdateDlgDataEvent
    {
        public int dlgItemID;
        public short saveAndValidateFlag;
        /// <summary>
        /// value and textString travel together; a handler may change either or both, and
        /// textString may be null, since nothing checks it.
        /// </summary>
        public double value;
        public string textString;
        public short cancel;
        public _DVdrawEvents_UpdateDlgDataEvent(int dlgItemID, short saveAndValidateFlag, double value, string textString, short cancel)
        {
            this.dlgItemID = dlgItemID;
            this.saveAndValidateFlag = saveAndValidateFlag;
            this.value = value;
            this.textString = textString;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_ProgressBarPercentEvent
    {
        /// <summary>
        /// percent is a short with no range check, so a value outside 0 to 100 is stored unchanged.
        /// </summary>
        public short percent;
        public short cancel;
        public _DVdrawEvents_ProgressBarPercentEvent(short percent, short cancel)
        {
            this.percent = percent;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_AfterAddEntityEvent
    {
        /// <summary>
        /// There is no cancel field here, so the only value handlers receive is the entity
        /// reference, stored as given, including null.
        /// </summary>
        public vdPrimary entity;
        public _DVdrawEvents_AfterAddEntityEvent(vdPrimary entity)
        {
            this.entity = entity;
        }
    }
    public class _DVdrawEvents_FilterPointEvent
    {
        /// <summary>
        /// All three coordinates are writable doubles, and the class has no cancel field; a handler
        /// that adjusts them leaves the adjusted point on the object.
        /// </summary>
        public double x;
        public double y;
        public double z;
        public _DVdrawEvents_FilterPointEvent(double x, double y, double z)
        {
            this.x = x;
            this.y = y;
            this.z = z;
        }
    }
    public class _DVdrawEvents_CommandActionDrawEvent
    {
        public vdRender render;
        public VdConstCmdActions action;
        /// <summary>
        /// referencePoint and currentPoint share the type vdxyz, so the constructor cannot tell
        /// them apart if a caller passes them swapped.
        /// </summary>
        public vdxyz referencePoint;
        public vdxyz currentPoint;
        public short cancel;
        public _DVdrawEvents_CommandActionDrawEvent(vdRender render, VdConstCmdActions action, vdxyz referencePoint, vdxyz currentPoint, short cancel)
        {
            this.render = render;
            this.action = action;
            this.referencePoint = referencePoint;
            this.currentPoint = currentPoint;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_TimerEvent
    {
        public int timerid;
        public short cancel;
        public _DVdrawEvents_TimerEvent(int timerid, short cancel)
        {
            this.timerid = timerid;
            this.cancel = cancel;
        }
    }
    /// <summary>
    /// This class and the two after it have the same six fields in the same order but are distinct
    /// types. Nothing links them, so a change to one must be repeated by hand in the others.
    /// </summary>
    public class _DVdrawEvents_VDDragEnterExEvent
    {
        public vdDataObject dataObject;
        public double xpos;
        public double ypos;
        public double zPos;
        /// <summary>
        /// dropEffect is a VdDropEffect value held in a writable field, so a handler can replace it
        /// just as it can cancel.
        /// </summary>
        public VdDropEffect dropEffect;
        public short cancel;
        public _DVdrawEvents_VDDragEnterExEvent(vdDataObject dataObject, double xpos, double ypos, double zPos, VdDropEffect dropEffect, short cancel)
        {
            this.dataObject = dataObject;
            this.xpos = xpos;
            this.ypos = ypos;
            this.zPos = zPos;
            this.dropEffect = dropEffect;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_VDDragOverExEvent
    {
        public vdDataObject dataObject;
        public double xpos;
        public double ypos;
        public double zPos;
        public VdDropEffect dropEffect;
        public short cancel;
        public _DVdrawEvents_VDDragOverExEvent(vdDataObject dataObject, double xpos, double ypos, double zPos, VdDropEffect dropEffect, short cancel)
        {
            this.dataObject = dataObject;
            this.xpos = xpos;
            this.ypos = ypos;
            this.zPos = zPos;
            this.dropEffect = dropEffect;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_VDDragDropExEvent
    {
        public vdDataObject dataObject;
        public double xpos;
        public double ypos;
        public double zPos;
        public VdDropEffect dropEffect;
        public short cancel;
        public _DVdrawEvents_VDDragDropExEvent(vdDataObject dataObject, double xpos, double ypos, double zPos, VdDropEffect dropEffect, short cancel)
        {
            this.dataObject = dataObject;
            this.xpos = xpos;
            this.ypos = ypos;
            this.zPos = zPos;
            this.dropEffect = dropEffect;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_VDDragLeaveExEvent
    {
        /// <summary>
        /// Only the data object is carried; there are no coordinates, drop effect or cancel field.
        /// </summary>
        public vdDataObject dataObject;
        public _DVdrawEvents_VDDragLeaveExEvent(vdDataObject dataObject)
        {
            this.dataObject = dataObject;
        }
    }
    public class _DVdrawEvents_MoveGripPointsAtExEvent
    {
        public vdFigure vdEntityObject;
        /// <summary>
        /// indexes is typed object, so it can hold any value, and a handler must check and cast it
        /// before use; dx, dy and dz are separate doubles.
        /// </summary>
        public object indexes;
        public double dx;
        public double dy;
        public double dz;
        public short cancel;
        public _DVdrawEvents_MoveGripPointsAtExEvent(vdFigure vdEntityObject, object indexes, double dx, double dy, double dz, short cancel)
        {
            this.vdEntityObject = vdEntityObject;
            this.indexes = indexes;
            this.dx = dx;
            this.dy = dy;
            this.dz = dz;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_DrawGripsExEvent
    {
        /// <summary>
        /// vdEntityObject is a vdFigure in the grip and draw classes, whereas the modify and entity
        /// classes use vdPrimary for their figure or entity.
        /// </summary>
        public vdFigure vdEntityObject;
        public vdRender render;
        public short cancel;
        public _DVdrawEvents_DrawGripsExEvent(vdFigure vdEntityObject, vdRender render, short cancel)
        {
            this.vdEntityObject = vdEntityObject;
            this.render = render;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_GetGripPointsEvent
    {
        public vdFigure vdEntityObject;
        public vdxyzlist grips;
        public short cancel;
        public _DVdrawEvents_GetGripPointsEvent(vdFigure vdEntityObject, vdxyzlist grips, short cancel)
        {
            this.vdEntityObject = vdEntityObject;
            this.grips = grips;
            this.cancel = cancel;
        }
    }
    /// <summary>
    /// _DVdrawEvents_DrawEvent and _DVdrawEvents_DrawBackgroundEvent below hold the same two
    /// fields, render and cancel, as separate types.
    /// </summary>
    public class _DVdrawEvents_DrawOverAllEvent
    {
        public vdRender render;
        public short cancel;
        public _DVdrawEvents_DrawOverAllEvent(vdRender render, short cancel)
        {
            this.render = render;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_NeedFileConvertEvent
    {
        public string fileToOpen;
        public string tempFileName;
        public VdConstFileVer cadVer;
        /// <summary>
        /// success is a bool set from the constructor argument; a handler can flip it, and the
        /// changed value stays on the object.
        /// </summary>
        public bool success;
        public _DVdrawEvents_NeedFileConvertEvent(string fileToOpen, string tempFileName, VdConstFileVer cadVer, bool success)
        {
            this.fileToOpen = fileToOpen;
            this.tempFileName = tempFileName;
            this.cadVer = cadVer;
            this.success = success;
        }
    }
    public class _DVdrawEvents_GetOpenFileFilterFormatEvent
    {
        /// <summary>
        /// The open and save filter classes each hold one string, fileFilterFormats; a handler can
        /// assign a new string to it, since strings themselves cannot be changed in place.
        /// </summary>
        public string fileFilterFormats;
        public _DVdrawEvents_GetOpenFileFilterFormatEvent(string fileFilterFormats)
        {
            this.fileFilterFormats = fileFilterFormats;
        }
    }
    public class _DVdrawEvents_IsValidOpenFormatEvent
    {
        public string fileExtension;
        /// <summary>
        /// bvalid starts at whatever bool the caller passed and is writable, like success in the
        /// file-convert class.
        /// </summary>
        public bool bvalid;
        public _DVdrawEvents_IsValidOpenFormatEvent(string fileExtension, bool bvalid)
        {
            this.fileExtension = fileExtension;
            this.bvalid = bvalid;
        }
    }
    public class _DVdrawEvents_GetSaveFileFilterFormatEvent
    {
        public string fileFilterFormats;
        public _DVdrawEvents_GetSaveFileFilterFormatEvent(string fileFilterFormats)
        {
            this.fileFilterFormats = fileFilterFormats;
        }
    }
    public class _DVdrawEvents_GetPasswordEvent
    {
        public string drawingName;
        /// <summary>
        /// password starts as the string passed in, possibly null, and a handler can replace it;
        /// the object then carries that string to anyone holding it.
        /// </summary>
        public string password;
        public short cancel;
        public _DVdrawEvents_GetPasswordEvent(string drawingName, string password, short cancel)
        {
            this.drawingName = drawingName;
            this.password = password;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_CommandIdEvent
    {
        public int cmdid;
        public _DVdrawEvents_CommandIdEvent(int cmdid)
        {
            this.cmdid = cmdid;
        }
    }
    /// <summary>
    /// This class and _DVdrawEvents_LeftMouseButtonDownEvent have the same two doubles, xpos and
    /// ypos, and nothing else.
    /// </summary>
    public class _DVdrawEvents_CoordMouseMoveEvent
    {
        public double xpos;
        public double ypos;
        public _DVdrawEvents_CoordMouseMoveEvent(double xpos, double ypos)
        {
            this.xpos = xpos;
            this.ypos = ypos;
        }
    }
    public class _DVdrawEvents_LeftMouseButtonDownEvent
    {
        public double xpos;
        public double ypos;
        public _DVdrawEvents_LeftMouseButtonDownEvent(double xpos, double ypos)
        {
            this.xpos = xpos;
            this.ypos = ypos;
        }
    }
    /// <summary>
    /// The MouseDown, MouseMove and MouseUp classes share the fields button, shift, x and y with no
    /// cancel field; unlike the Job mouse class, they carry no jobID.
    /// </summary>
    public class _DVdrawEvents_MouseDownEvent
    {
        public short button;
        public short shift;
        public double x;
        public double y;
        public _DVdrawEvents_MouseDownEvent(short button, short shift, double x, double y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    public class _DVdrawEvents_DrawEvent
    {
        public vdRender render;
        public short cancel;
        public _DVdrawEvents_DrawEvent(vdRender render, short cancel)
        {
            this.render = render;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_EntityDrawEvent
    {
        public vdRender render;
        public vdFigure vdEntityObject;
        public short cancel;
        public _DVdrawEvents_EntityDrawEvent(vdRender render, vdFigure vdEntityObject, short cancel)
        {
            this.render = render;
            this.vdEntityObject = vdEntityObject;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_MouseMoveEvent
    {
        public short button;
        public short shift;
        public double x;
        public double y;
        public _DVdrawEvents_MouseMoveEvent(short button, short shift, double x, double y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    public class _DVdrawEvents_MouseUpEvent
    {
        public short button;
        public short shift;
        public double x;
        public double y;
        public _DVdrawEvents_MouseUpEvent(short button, short shift, double x, double y)
        {
            this.button = button;
            this.shift = shift;
            this.x = x;
            this.y = y;
        }
    }
    /// <summary>
    /// Has render and vdEntityObject like _DVdrawEvents_EntityDrawEvent but no cancel field, and
    /// its constructor takes render first.
    /// </summary>
    public class _DVdrawEvents_DrawAfterEntityEvent
    {
        public vdRender render;
        public vdFigure vdEntityObject;
        public _DVdrawEvents_DrawAfterEntityEvent(vdRender render, vdFigure vdEntityObject)
        {
            this.render = render;
            this.vdEntityObject = vdEntityObject;
        }
    }
    public class _DVdrawEvents_DrawAfterEvent
    {
        public vdRender render;
        public _DVdrawEvents_DrawAfterEvent(vdRender render)
        {
            this.render = render;
        }
    }
    public class _DVdrawEvents_JobStartEvent
    {
        public int jobID;
        public int statusCode;
        /// <summary>
        /// extraParam is typed object in all four Job status classes, so its content depends on the
        /// caller and must be checked before it is cast.
        /// </summary>
        public object extraParam;
        public short cancel;
        public _DVdrawEvents_JobStartEvent(int jobID, int statusCode, object extraParam, short cancel)
        {
            this.jobID = jobID;
            this.statusCode = statusCode;
            this.extraParam = extraParam;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_JobEndEvent
    {
        public int jobID;
        public int statusCode;
        public object extraParam;
        public short cancel;
        public _DVdrawEvents_JobEndEvent(int jobID, int statusCode, object extraParam, short cancel)
        {
            this.jobID = jobID;
            this.statusCode = statusCode;
            this.extraParam = extraParam;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_JobErrorEvent
    {
        public int jobID;
        public int statusCode;
        public object extraParam;
        public short cancel;
        public _DVdrawEvents_JobErrorEvent(int jobID, int statusCode, object extraParam, short cancel)
        {
            this.jobID = jobID;
            this.statusCode = statusCode;
            this.extraParam = extraParam;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_JobPromptEvent
    {
        public int jobID;
        public int statusCode;
        public object extraParam;
        public short cancel;
        public _DVdrawEvents_JobPromptEvent(int jobID, int statusCode, object extraParam, short cancel)
        {
            this.jobID = jobID;
            this.statusCode = statusCode;
            this.extraParam = extraParam;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_DefaultDimTxtEvent
    {
        /// <summary>
        /// length is a double and dimText a string, with no cancel field; a handler may overwrite
        /// dimText with a new string.
        /// </summary>
        public double length;
        public string dimText;
        public _DVdrawEvents_DefaultDimTxtEvent(double length, string dimText)
        {
            this.length = length;
            this.dimText = dimText;
        }
    }
    public class _DVdrawEvents_DrawBackgroundEvent
    {
        public vdRender render;
        public short cancel;
        public _DVdrawEvents_DrawBackgroundEvent(vdRender render, short cancel)
        {
            this.render = render;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_SizeWindowEvent
    {
        /// <summary>
        /// cx and cy are shorts, so sizes above 32767 cannot be represented in them.
        /// </summary>
        public short cx;
        public short cy;
        public short cancel;
        public _DVdrawEvents_SizeWindowEvent(short cx, short cy, short cancel)
        {
            this.cx = cx;
            this.cy = cy;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_ChangeCoordEvent
    {
        /// <summary>
        /// stype is a short stored as given; newString sits last, after the three coordinates, in
        /// both the fields and the constructor.
        /// </summary>
        public short stype;
        public double x;
        public double y;
        public double z;
        public string newString;
        public _DVdrawEvents_ChangeCoordEvent(short stype, double x, double y, double z, string newString)
        {
            this.stype = stype;
            this.x = x;
            this.y = y;
            this.z = z;
            this.newString = newString;
        }
    }
    public class _DVdrawEvents_MouseWheelEvent
    {
        /// <summary>
        /// flags and delta are shorts, so delta can be negative as well as positive, and both are
        /// stored unchanged.
        /// </summary>
        public short flags;
        public short delta;
        public double xpos;
        public double ypos;
        public short cancel;
        public _DVdrawEvents_MouseWheelEvent(short flags, short delta, double xpos, double ypos, short cancel)
        {
            this.flags = flags;
            this.delta = delta;
            this.xpos = xpos;
            this.ypos = ypos;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_FilterFigureEvent
    {
        /// <summary>
        /// jobID here is a short, so it holds only -32768 to 32767, a narrower range than the int
        /// jobID of the Job classes.
        /// </summary>
        public short jobID;
        public vdFigure figure;
        public short cancel;
        public _DVdrawEvents_FilterFigureEvent(short jobID, vdFigure figure, short cancel)
        {
            this.jobID = jobID;
            this.figure = figure;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_AfterModifyEvent
    {
        /// <summary>
        /// figure here is a vdPrimary, while _DVdrawEvents_FilterFigureEvent's figure is a
        /// vdFigure.
        /// </summary>
        public vdPrimary figure;
        public short modificationType;
        public _DVdrawEvents_AfterModifyEvent(vdPrimary figure, short modificationType)
        {
            this.figure = figure;
            this.modificationType = modificationType;
        }
    }
    public class _DVdrawEvents_BeforeModifyEvent
    {
        public vdPrimary figure;
        public short modificationType;
        /// <summary>
        /// newValue and exValue are both object and adjacent in the constructor, so a swapped call
        /// compiles and stores each in the other's field.
        /// </summary>
        public object newValue;
        public object exValue;
        public short cancel;
        public _DVdrawEvents_BeforeModifyEvent(vdPrimary figure, short modificationType, object newValue, object exValue, short cancel)
        {
            this.figure = figure;
            this.modificationType = modificationType;
            this.newValue = newValue;
            this.exValue = exValue;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_NoFileFindEvent
    {
        public string fileName;
        /// <summary>
        /// retvalue is a writable short with no cancel field beside it; handlers can set it, and
        /// the object keeps the value.
        /// </summary>
        public short retvalue;
        public _DVdrawEvents_NoFileFindEvent(string fileName, short retvalue)
        {
            this.fileName = fileName;
            this.retvalue = retvalue;
        }
    }
    public class _DVdrawEvents_OpenURLEvent
    {
        /// <summary>
        /// uRLname is stored exactly as given; nothing here checks its form.
        /// </summary>
        public string uRLname;
        public short cancel;
        public _DVdrawEvents_OpenURLEvent(string uRLname, short cancel)
        {
            this.uRLname = uRLname;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_AddEntityEvent
    {
        /// <summary>
        /// Has the same fields as _DVdrawEvents_EraseEntityEvent below, entity and cancel, but as a
        /// separate type.
        /// </summary>
        public vdPrimary entity;
        public short cancel;
        public _DVdrawEvents_AddEntityEvent(vdPrimary entity, short cancel)
        {
            this.entity = entity;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_EraseEntityEvent
    {
        public vdPrimary entity;
        public short cancel;
        public _DVdrawEvents_EraseEntityEvent(vdPrimary entity, short cancel)
        {
            this.entity = entity;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_ScrollViewEvent
    {
        /// <summary>
        /// dx and dy are doubles held beside cancel; all three are writable.
        /// </summary>
        public double dx;
        public double dy;
        public short cancel;
        public _DVdrawEvents_ScrollViewEvent(double dx, double dy, short cancel)
        {
            this.dx = dx;
            this.dy = dy;
            this.cancel = cancel;
        }
    }
    public class _DVdrawEvents_VDDragDropEvent
    {
        public int format;
        public object data;
        /// <summary>
        /// effect comes third here but last in _DVdrawEvents_VDDragOverEvent below, whose
        /// constructor puts keystate third; callers must match each order.
        /// </summary>
        public int effect;
        public double xpos;
        public double ypos;
        public _DVdrawEvents_VDDragDropEvent(int format, object data, int effect, double xpos, double ypos)
        {
            this.format = format;
            this.data = data;
            this.effect = effect;
            this.xpos = xpos;
            this.ypos = ypos;
        }
    }
    public class _DVdrawEvents_VDDragOverEvent
    {
        public int format;
        /// <summary>
        /// data is typed object alongside an int format, so a handler must check what data holds
        /// before casting it.
        /// </summary>
        public object data;
        public int keystate;
        public double xpos;
        public double ypos;
        public int effect;
        public _DVdrawEvents_VDDragOverEvent(int format, object data, int keystate, double xpos, double ypos, int effect)
        {
            this.format = format;
            this.data = data;
            this.keystate = keystate;
            this.xpos = xpos;
            this.ypos = ypos;
            this.effect = effect;
        }
    }
    public class _DVdrawEvents_KeyDownEvent
    {
        /// <summary>
        /// The key down and key up classes carry the same keyCode and shift shorts as two types;
        /// the key press class carries only keyAscii.
        /// </summary>
        public short keyCode;
        public short shift;
        public _DVdrawEvents_KeyDownEvent(short keyCode, short shift)
        {
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
    public class _DVdrawEvents_KeyPressEvent
    {
        public short keyAscii;
        public _DVdrawEvents_KeyPressEvent(short keyAscii)
        {
            this.keyAscii = keyAscii;
        }
    }
    public class _DVdrawEvents_KeyUpEvent
    {
        public short keyCode;
        public short shift;
        public _DVdrawEvents_KeyUpEvent(short keyCode, short shift)
        {
            // Like every constructor in this file, it copies values and performs no validation, so
            // any short, including a negative one, is accepted.
            this.keyCode = keyCode;
            this.shift = shift;
        }
    }
}
