/*
 * Declares managed views of a COM report-viewer component so .NET code can call it, receive its
 * events and create one of its classes; none of it has managed code of its own, because the
 * runtime marshals every call from these signatures. The two dual viewer interfaces and the two
 * IUnknown enumerators are bound by vtable slot, so each member's position must match the native
 * layout. The event dispinterface is invoked by dispatch ID, so its member order does not matter.
 * Parameters typed object with MarshalAs Struct travel as VARIANTs and strings as BSTRs, and the
 * delegates at the end mirror event signatures for managed handlers.
 */
namespace CRVIEWERLib
{
    using System.Runtime.InteropServices;

    /// <summary>
    /// FDual lets the runtime call through the vtable in declaration order while late-bound
    /// IDispatch callers use the DispId values, so neither the order nor the IDs may change on
    /// their own.
    /// </summary>
    [ComImport, Guid("C09F8DF1-D331-11D1-A818-00A0C92784CD"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ICrystalReportViewer
    {
        [DispId(0x109)]
        void ViewReport();
        /// <summary>
        /// From here through ShowGroup the dispatch IDs run consecutively from 0x15C to 0x16A; the
        /// decimal literals 350 and 360 are 0x15E and 0x168 in that run.
        /// </summary>
        [DispId(0x15c)]
        void ActivateView([In, MarshalAs(UnmanagedType.Struct)] object Index);
        [DispId(0x15d)]
        void AddView([In, MarshalAs(UnmanagedType.Struct)] object GroupPath);
        [DispId(350)]
        void CloseView([In, MarshalAs(UnmanagedType.Struct)] object Index);
        [DispId(0x15f)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetViewPath([In] short Index);
        [DispId(0x160)]
        void PrintReport();
        [DispId(0x161)]
        void Refresh();
        [DispId(0x162)]
        void SearchForText([In, MarshalAs(UnmanagedType.BStr)] string Text);
        [DispId(0x163)]
        void ShowFirstPage();
        [DispId(0x164)]
        void ShowNextPage();
        [DispId(0x165)]
        void ShowPreviousPage();
        [DispId(0x166)]
        void ShowLastPage();
        /// <summary>
        /// PageNumber is a short, so values above 32767 cannot be passed, although
        /// GetCurrentPageNumber below returns a 32-bit int.
        /// </summary>
        [DispId(0x167)]
        void ShowNthPage([In] short PageNumber);
        [DispId(360)]
        void Zoom([In] short ZoomLevel);
        [DispId(0x169)]
        int GetCurrentPageNumber();
        [DispId(0x16a)]
        void ShowGroup([In, MarshalAs(UnmanagedType.Struct)] object GroupPath);
    }

    /// <summary>
    /// The CLR does not place inherited members of a ComImport interface in the derived vtable, so
    /// every base member is declared again here in the same order before the two new ones; a call
    /// through this interface uses these slots.
    /// </summary>
    [ComImport, Guid("2550FAE1-20DE-11D2-BF1D-00A0C95A6A5C"), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FDual)]
    public interface ICrystalReportViewer2 : ICrystalReportViewer
    {
        [DispId(0x109)]
        void ViewReport();
        [DispId(0x15c)]
        void ActivateView([In, MarshalAs(UnmanagedType.Struct)] object Index);
        [DispId(0x15d)]
        void AddView([In, MarshalAs(UnmanagedType.Struct)] object GroupPath);
        [DispId(350)]
        void CloseView([In, MarshalAs(UnmanagedType.Struct)] object Index);
        [DispId(0x15f)]
        [return: MarshalAs(UnmanagedType.Struct)]
        object GetViewPath([In] short Index);
        [DispId(0x160)]
        void PrintReport();
        [DispId(0x161)]
        void Refresh();
        [DispId(0x162)]
        void SearchForText([In, MarshalAs(UnmanagedType.BStr)] string Text);
        [DispId(0x163)]
        void ShowFirstPage();
        [DispId(0x164)]
        void ShowNextPage();
        [DispId(0x165)]
        void ShowPreviousPage();
        [DispId(0x166)]
        void ShowLastPage();
        [DispId(0x167)]
        void ShowNthPage([In] short PageNumber);
        [DispId(360)]
        void Zoom([In] short ZoomLevel);
        [DispId(0x169)]
        int GetCurrentPageNumber();
        [DispId(0x16a)]
        void ShowGroup([In, MarshalAs(UnmanagedType.Struct)] object GroupPath);
        /// <summary>
        /// This and GetViewName must stay after the redeclared base members so they keep the next
        /// vtable slots, at dispatch IDs 0x170 and 0x171.
        /// </summary>
        [DispId(0x170)]
        void SearchByFormula([MarshalAs(UnmanagedType.BStr)] string formula);
        /// <summary>
        /// Without PreserveSig the return value becomes a trailing out BSTR after pTabName, so the
        /// native method hands back two strings: one through pTabName and one as the result.
        /// </summary>
        [DispId(0x171)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string GetViewName([MarshalAs(UnmanagedType.BStr)] out string pTabName);
    }

    /// <summary>
    /// Follows the COM enumerator pattern over field objects: Next hands out items from the current
    /// position, Skip advances it, Reset rewinds it and Clone yields a second enumerator.
    /// </summary>
    [ComImport, Guid("9E088781-8E06-11D2-BF71-00A0C9DA4FA2"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IEnumCRFields
    {
        /// <summary>
        /// rgptr is marshaled as a single interface pointer, not an array, so a celt of 1 matches
        /// what it can return. The end-of-sequence code S_FALSE counts as success and throws no
        /// exception, so a caller detects the end by pcFetched being 0.
        /// </summary>
        void Next([In] uint celt, [MarshalAs(UnmanagedType.Interface)] out CRField rgptr, out uint pcFetched);
        void Skip([In] uint celt);
        void Reset();
        void Clone([MarshalAs(UnmanagedType.Interface)] out IEnumCRFields ppEnum);
    }

    /// <summary>
    /// Items from Next arrive as plain IUnknown objects; casting one to a specific interface
    /// performs a QueryInterface that throws InvalidCastException if the object lacks it.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("3DCC8FB2-C434-11D1-A817-00A0C92784CD"), TypeLibType(TypeLibTypeFlags.FHidden)]
    public interface IEnumCrystalReportSource
    {
        void Next([In] uint celt, [MarshalAs(UnmanagedType.IUnknown)] out object rgelt, out uint pceltFetched);
        void Skip([In] uint celt);
        void Reset();
        /// <summary>
        /// The return value here takes the place of an out parameter; without PreserveSig both
        /// forms map to the same native method, whose last argument receives the new enumerator.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        IEnumCrystalReportSource Clone();
    }

    /// <summary>
    /// The class is marked creatable, so new ReportSourceRouterClass() asks COM to instantiate the
    /// CLSID in its Guid attribute. Its extern virtual members have no managed body and dispatch to
    /// the COM object through the listed interfaces.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("A0E5F37E-CA67-11D1-A817-00A0C92784CD")]
    public class ReportSourceRouterClass : ICrystalReportSourceRouter, ReportSourceRouter, ICrystalReportSourcePackage
    {
        /// <summary>
        /// pUnknown is marshaled as a raw IUnknown, so the managed type of the argument is not
        /// checked on this side.
        /// </summary>
        [DispId(1)]
        public virtual extern void AddReport([MarshalAs(UnmanagedType.IUnknown)] object pUnknown);

        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IEnumCrystalReportSource EnumCrystalReportSource();

        /// <summary>
        /// The count arrives through an out parameter rather than a return value, matching the
        /// native signature.
        /// </summary>
        public virtual extern void GetCount(out int plCount);
    }

    /// <summary>
    /// Values are not contiguous: 2 has no name, so casting the integer 2 yields a Server_Type
    /// equal to none of the members, and ReportSource is negative.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FHidden), Guid("2F363A40-4A5C-11D1-BD8E-00A0C9273C2A")]
    public enum Server_Type
    {
        ReportSource = -1,
        ReportWebServer = 0,
        CInfoServer = 1,
        CIWebServer = 3
    }

    /// <summary>
    /// The component raises these events through IDispatch Invoke with the DispIds, so a sink is
    /// matched by ID. The IDs run consecutively from 0x191 to 0x1AC, where the decimal 410 is
    /// 0x19A.
    /// </summary>
    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIDispatch), TypeLibType(TypeLibTypeFlags.FDispatchable | TypeLibTypeFlags.FNonExtensible), Guid("CFDF4A60-6FFC-11D1-BE46-00A0C95A6A5C")]
    public interface _ICRViewerEvents
    {
        /// <summary>
        /// UseDefault is passed by reference, so whatever value a sink leaves in it travels back to
        /// the component when the call returns.
        /// </summary>
        [DispId(0x191), PreserveSig]
        void CloseButtonClicked(ref bool UseDefault);
        [DispId(0x192), PreserveSig]
        void FirstPageButtonClicked(ref bool UseDefault);
        [DispId(0x193), PreserveSig]
        void LastPageButtonClicked(ref bool UseDefault);
        [DispId(0x194), PreserveSig]
        void PrevPageButtonClicked(ref bool UseDefault);
        [DispId(0x195), PreserveSig]
        void NextPageButtonClicked(ref bool UseDefault);
        [DispId(0x196), PreserveSig]
        void GoToPageNClicked(ref bool UseDefault, [In] short PageNumber);
        /// <summary>
        /// Parameter positions differ between events; here loadingType comes before UseDefault, so
        /// each sink must follow its own signature exactly.
        /// </summary>
        [DispId(0x197), PreserveSig]
        void StopButtonClicked([In] CRLoadingType loadingType, ref bool UseDefault);
        [DispId(0x198), PreserveSig]
        void RefreshButtonClicked(ref bool UseDefault);
        [DispId(0x199), PreserveSig]
        void PrintButtonClicked(ref bool UseDefault);
        /// <summary>
        /// This event, ZoomLevelChanged, DownloadStarted, DownloadFinished, ViewChanging and
        /// ViewChanged carry only input values, so a sink sends nothing back from them.
        /// </summary>
        [DispId(410), PreserveSig]
        void GroupTreeButtonClicked([In] bool Visible);
        [DispId(0x19b), PreserveSig]
        void ZoomLevelChanged([In] short ZoomLevel);
        [DispId(0x19c), PreserveSig]
        void SearchButtonClicked([In, MarshalAs(UnmanagedType.BStr)] string searchText, ref bool UseDefault);
        [DispId(0x19d), PreserveSig]
        void DrillOnGroup([In, MarshalAs(UnmanagedType.Struct)] ref object GroupNameList, [In] CRDrillType DrillType, ref bool UseDefault);
        [DispId(0x19e), PreserveSig]
        void DrillOnDetail([In, MarshalAs(UnmanagedType.Struct)] ref object FieldValues, [In] int SelectedFieldIndex, ref bool UseDefault);
        [DispId(0x19f), PreserveSig]
        void ShowGroup([In, MarshalAs(UnmanagedType.Struct)] ref object GroupNameList, ref bool UseDefault);
        /// <summary>
        /// The formula is passed by reference here, unlike in SelectionFormulaBuilt, so a sink may
        /// replace the string and the new BSTR goes back together with UseDefault.
        /// </summary>
        [DispId(0x1a0), PreserveSig]
        void SelectionFormulaButtonClicked([MarshalAs(UnmanagedType.BStr)] ref string selctionFormula, ref bool UseDefault);
        [DispId(0x1a1), PreserveSig]
        void SelectionFormulaBuilt([In, MarshalAs(UnmanagedType.BStr)] string selctionFormula, ref bool UseDefault);
        /// <summary>
        /// EventInfo is a VARIANT passed by reference alongside 32-bit x and y coordinates;
        /// DblClicked uses the same layout.
        /// </summary>
        [DispId(0x1a2), PreserveSig]
        void Clicked([In] int x, [In] int y, [In, MarshalAs(UnmanagedType.Struct)] ref object EventInfo, ref bool UseDefault);
        [DispId(0x1a3), PreserveSig]
        void DblClicked([In] int x, [In] int y, [In, MarshalAs(UnmanagedType.Struct)] ref object EventInfo, ref bool UseDefault);
        [DispId(0x1a4), PreserveSig]
        void DownloadStarted([In] CRLoadingType loadingType);
        [DispId(0x1a5), PreserveSig]
        void DownloadFinished([In] CRLoadingType loadingType);
        [DispId(0x1a6), PreserveSig]
        void ViewChanging([In] int oldViewIndex, [In] int newViewIndex);
        [DispId(0x1a7), PreserveSig]
        void ViewChanged([In] int oldViewIndex, [In] int newViewIndex);
        [DispId(0x1a8), PreserveSig]
        void OnReportSourceError([In, MarshalAs(UnmanagedType.BStr)] string errorMsg, [In] int errorCode, ref bool UseDefault);
        [DispId(0x1a9), PreserveSig]
        void ExportButtonClicked(ref bool UseDefault);
        [DispId(0x1aa), PreserveSig]
        void SearchExpertButtonClicked(ref bool UseDefault);
        [DispId(0x1ab), PreserveSig]
        void DrillOnGraph([In] int PageNumber, [In] int x, [In] int y, ref bool UseDefault);
        [DispId(0x1ac), PreserveSig]
        void DrillOnSubreport([In, MarshalAs(UnmanagedType.Struct)] ref object GroupNameList, [In, MarshalAs(UnmanagedType.BStr)] string SubreportName, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In] int PageNumber, [In] int Index, ref bool UseDefault);
    }

    /// <summary>
    /// ComVisible false keeps these handler types out of any type library exported from this
    /// assembly. Each replaces the event's ref bool UseDefault with out bool, so C# requires every
    /// handler to assign it on all paths before returning.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ICRViewerEvents_ClickedEventHandler([In] int x, [In] int y, [In, MarshalAs(UnmanagedType.Struct)] ref object EventInfo, out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_CloseButtonClickedEventHandler(out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_DblClickedEventHandler([In] int x, [In] int y, [In, MarshalAs(UnmanagedType.Struct)] ref object EventInfo, out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_DownloadFinishedEventHandler([In] CRLoadingType loadingType);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_DownloadStartedEventHandler([In] CRLoadingType loadingType);

    /// <summary>
    /// Only UseDefault changes from ref to out; FieldValues stays by reference as in the event.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ICRViewerEvents_DrillOnDetailEventHandler([In, MarshalAs(UnmanagedType.Struct)] ref object FieldValues, [In] int SelectedFieldIndex, out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_DrillOnGraphEventHandler([In] int PageNumber, [In] int x, [In] int y, out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_DrillOnGroupEventHandler([In, MarshalAs(UnmanagedType.Struct)] ref object GroupNameList, [In] CRDrillType DrillType, out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_DrillOnSubreportEventHandler([In, MarshalAs(UnmanagedType.Struct)] ref object GroupNameList, [In, MarshalAs(UnmanagedType.BStr)] string SubreportName, [In, MarshalAs(UnmanagedType.BStr)] string Title, [In] int PageNumber, [In] int Index, out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_ExportButtonClickedEventHandler(out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_FirstPageButtonClickedEventHandler(out bool UseDefault);

    /// <summary>
    /// UseDefault stays ahead of PageNumber, as in the GoToPageNClicked event.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ICRViewerEvents_GoToPageNClickedEventHandler(out bool UseDefault, [In] short PageNumber);

    /// <summary>
    /// Like the event it mirrors, this carries only an input value, so a handler has nothing to
    /// assign.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ICRViewerEvents_GroupTreeButtonClickedEventHandler([In] bool Visible);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_LastPageButtonClickedEventHandler(out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_NextPageButtonClickedEventHandler(out bool UseDefault);

    /// <summary>
    /// errorMsg and errorCode are inputs, and UseDefault is the only value a handler must set.
    /// </summary>
    [ComVisible(false)]
    public delegate void _ICRViewerEvents_OnReportSourceErrorEventHandler([In, MarshalAs(UnmanagedType.BStr)] string errorMsg, [In] int errorCode, out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_PrevPageButtonClickedEventHandler(out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_PrintButtonClickedEventHandler(out bool UseDefault);

    [ComVisible(false)]
    public delegate void _ICRViewerEvents_RefreshButtonClickedEventHandler(out bool UseDefault);
}
