// A plain stand-in for the VDProLib5 type library of the VDPro drawing component, which is a CAD
// engine and renderer and is not rebuilt here. VDPro only keeps the event sinks advised to it and
// delivers a call to each of them, as the component does when it raises an event.
namespace VDProLib5
{
    using System;
    using System.Collections.Generic;

    public interface _DVdrawEvents
    {
        void DblClick();
        void JobMouseDown(int jobID, short button, short shift, double x, double y, ref short cancel);
        void JobKeyDown(int jobID, ref short keyCode, short shift, ref short cancel);
        void JobKeyPress(int jobID, ref short keyAscii, ref short cancel);
        void JobLoop(int jobID, ref short cancel);
        void UpdateDlgData(int dlgItemID, short saveAndValidateFlag, ref double value, ref string textString, ref short cancel);
        void CreateControl();
        void BeforeOpenDocument();
        void AfterOpenDocument();
        void ProgressBarPercent(short percent, ref short cancel);
        void AfterAddEntity(vdPrimary entity);
        void FilterPoint(ref double x, ref double y, ref double z);
        void CommandActionDraw(vdRender render, VdConstCmdActions action, vdxyz referencePoint, vdxyz currentPoint, ref short cancel);
        void Timer(int timerid, ref short cancel);
        void ScreenPaint();
        void VDDragEnterEx(vdDataObject dataObject, double xpos, double ypos, double zPos, ref VdDropEffect dropEffect, ref short cancel);
        void VDDragOverEx(vdDataObject dataObject, double xpos, double ypos, double zPos, ref VdDropEffect dropEffect, ref short cancel);
        void VDDragDropEx(vdDataObject dataObject, double xpos, double ypos, double zPos, VdDropEffect dropEffect, ref short cancel);
        void VDDragLeaveEx(vdDataObject dataObject);
        void MoveGripPointsAtEx(vdFigure vdEntityObject, ref object indexes, double dx, double dy, double dz, ref short cancel);
        void DrawGripsEx(vdFigure vdEntityObject, vdRender render, ref short cancel);
        void GetGripPoints(vdFigure vdEntityObject, vdxyzlist grips, ref short cancel);
        void DrawOverAll(vdRender render, ref short cancel);
        void NeedFileConvert(ref string fileToOpen, ref string tempFileName, VdConstFileVer cadVer, ref bool success);
        void GetOpenFileFilterFormat(ref string fileFilterFormats);
        void IsValidOpenFormat(ref string fileExtension, ref bool bvalid);
        void GetSaveFileFilterFormat(ref string fileFilterFormats);
        void GetPassword(ref string drawingName, ref string password, ref short cancel);
        void CommandId(int cmdid);
        void CoordMouseMove(double xpos, double ypos);
        void LeftMouseButtonDown(double xpos, double ypos);
        void MouseDown(short button, short shift, double x, double y);
        void Draw(vdRender render, ref short cancel);
        void EntityDraw(vdRender render, vdFigure vdEntityObject, ref short cancel);
        void MouseMove(short button, short shift, double x, double y);
        void MouseUp(short button, short shift, double x, double y);
        void DrawAfterEntity(vdRender render, vdFigure vdEntityObject);
        void DrawAfter(vdRender render);
        void ReadyStateChange();
        void JobStart(int jobID, int statusCode, ref object extraParam, ref short cancel);
        void JobEnd(int jobID, int statusCode, ref object extraParam, ref short cancel);
        void JobError(int jobID, int statusCode, ref object extraParam, ref short cancel);
        void JobPrompt(int jobID, int statusCode, ref object extraParam, ref short cancel);
        void DefaultDimTxt(double length, ref string dimText);
        void DrawBackground(vdRender render, ref short cancel);
        void SizeWindow(short cx, short cy, ref short cancel);
        void ChangeCoord(short stype, double x, double y, double z, ref string newString);
        void MouseWheel(short flags, short delta, double xpos, double ypos, ref short cancel);
        void FilterFigure(short jobID, vdFigure figure, ref short cancel);
        void AfterModify(vdPrimary figure, short modificationType);
        void BeforeModify(vdPrimary figure, short modificationType, ref object newValue, ref object exValue, ref short cancel);
        void NoFileFind(ref string fileName, ref short retvalue);
        void OpenURL(ref string uRLname, ref short cancel);
        void AddEntity(vdPrimary entity, ref short cancel);
        void EraseEntity(vdPrimary entity, ref short cancel);
        void ScrollView(ref double dx, ref double dy, ref short cancel);
        void VDDragDrop(int format, object data, int effect, double xpos, double ypos);
        void VDDragOver(int format, object data, int keystate, double xpos, double ypos, ref int effect);
        void KeyDown(ref short keyCode, short shift);
        void KeyPress(ref short keyAscii);
        void KeyUp(ref short keyCode, short shift);
    }

    /// <summary>
    /// Each of these types and enums is empty in this stub, so an event handler gets values with no
    /// members to read, whereas the library's types of these names have members of their own.
    /// </summary>
    public class vdPrimary { }
    public class vdFigure { }
    public class vdRender { }
    public class vdxyz { }
    public class vdxyzlist { }
    public class vdDataObject { }
    public enum VdConstCmdActions { }
    public enum VdDropEffect { }
    public enum VdConstFileVer { }

    public class VDPro
    {
        private List<_DVdrawEvents> sinks = new List<_DVdrawEvents>();

        public void Advise(_DVdrawEvents sink)
        {
            sinks.Add(sink);
        }

        public void Fire(Action<_DVdrawEvents> call)
        {
            foreach (_DVdrawEvents sink in sinks)
                call(sink);
        }
    }
}
