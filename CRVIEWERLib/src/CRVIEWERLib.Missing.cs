// Types that the interop files of this library name and do not hold; only the members they use.
namespace CRVIEWERLib
{
    /// <summary>
    /// This enum has no named members, so its only values are integer casts such as
    /// (CRLoadingType)0, which is its default.
    /// </summary>
    public enum CRLoadingType
    {
    }

    public enum CRDrillType
    {
    }

    public interface ICrystalReportSourceRouter
    {
        /// <summary>
        /// The report arrives as a plain object, and the interface sets no rule on its type or on
        /// adding the same report twice.
        /// </summary>
        void AddReport(object pUnknown);
    }

    /// <summary>
    /// This interface adds no members, so an implementer exposes only AddReport.
    /// </summary>
    public interface ReportSourceRouter : ICrystalReportSourceRouter
    {
    }

    public interface ICrystalReportSourcePackage
    {
        IEnumCrystalReportSource EnumCrystalReportSource();
        /// <summary>
        /// The count comes back through an out parameter, so the caller must supply a variable to
        /// receive it.
        /// </summary>
        void GetCount(out int plCount);
    }
}

namespace CRVIEWERLib
{
    using System.Runtime.InteropServices;

    public interface CRField
    {
    }

    /// <summary>
    /// A handler must assign every out parameter before it returns. When there are several
    /// subscribers, the caller sees the value set by the last handler invoked.
    /// </summary>
    public delegate void _ICRViewerEvents_StopButtonClickedEventHandler([In] CRLoadingType loadingType, out bool UseDefault);
    public delegate void _ICRViewerEvents_ZoomLevelChangedEventHandler([In] short ZoomLevel);
    public delegate void _ICRViewerEvents_SearchButtonClickedEventHandler([In] string searchText, out bool UseDefault);
    public delegate void _ICRViewerEvents_ShowGroupEventHandler([In] ref object GroupNameList, out bool UseDefault);
    public delegate void _ICRViewerEvents_SelectionFormulaButtonClickedEventHandler(out string selctionFormula, out bool UseDefault);
    public delegate void _ICRViewerEvents_SelectionFormulaBuiltEventHandler([In] string selctionFormula, out bool UseDefault);
    /// <summary>
    /// These two delegates have identical signatures, but because they are separate types, one
    /// cannot be assigned to the other.
    /// </summary>
    public delegate void _ICRViewerEvents_ViewChangingEventHandler([In] int oldViewIndex, [In] int newViewIndex);
    public delegate void _ICRViewerEvents_ViewChangedEventHandler([In] int oldViewIndex, [In] int newViewIndex);
    public delegate void _ICRViewerEvents_SearchExpertButtonClickedEventHandler(out bool UseDefault);
}
