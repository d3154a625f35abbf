// Stands in for the VB6 runtime type library VBRUN (msvbvm60.dll), which can't be had here:
// only the types melsaBex names, with the members its stand-in control uses.
namespace VBRUN
{
    /// <summary>The OLE drag data the control's drag events pass along; nothing here reads it.</summary>
    public interface DataObject { }

    public enum OLEDragConstants { vbOLEDragManual = 0, vbOLEDragAutomatic = 1 }

    public enum OLEDropConstants { vbOLEDropNone = 0, vbOLEDropManual = 1, vbOLEDropAutomatic = 2 }

    public enum ScaleModeConstants { vbTwips = 1, vbPixels = 3 }
}
