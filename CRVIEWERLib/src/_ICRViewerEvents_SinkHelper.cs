/*
 * Receives the viewer's COM event callbacks through the _ICRViewerEvents interface and forwards
 * each one to its matching public delegate field. An event whose delegate is null does nothing.
 * Outside code attaches handlers by assigning those fields. Besides the delegates, the only state
 * is m_dwCookie, which nothing here reads. Each method converts the interface's ref signature to
 * the delegate's ref or out signature, so handler values flow back to the COM caller.
 */
using System;
using System.Runtime.InteropServices;
namespace CRVIEWERLib {
  /// <summary>
  /// ClassInterfaceType.None stops COM interop from generating a class interface, so COM clients
  /// reach this object only through _ICRViewerEvents. FHidden marks the type as hidden in
  /// type-library browsers.
  /// </summary>
  [ClassInterface(ClassInterfaceType.None)]
  [TypeLibType(TypeLibTypeFlags.FHidden)]
  public sealed class _ICRViewerEvents_SinkHelper : _ICRViewerEvents {
    /// <summary>
    /// Set to zero in the constructor; no method here reads or changes it.
    /// </summary>
    public int m_dwCookie;
    /// <summary>
    /// Each delegate field may hold a multicast delegate. For out parameters, the caller gets the
    /// value left by the last handler invoked.
    /// </summary>
    public _ICRViewerEvents_CloseButtonClickedEventHandler m_CloseButtonClickedDelegate;
    public _ICRViewerEvents_FirstPageButtonClickedEventHandler m_FirstPageButtonClickedDelegate;
    public _ICRViewerEvents_LastPageButtonClickedEventHandler m_LastPageButtonClickedDelegate;
    public _ICRViewerEvents_PrevPageButtonClickedEventHandler m_PrevPageButtonClickedDelegate;
    public _ICRViewerEvents_NextPageButtonClickedEventHandler m_NextPageButtonClickedDelegate;
    public _ICRViewerEvents_GoToPageNClickedEventHandler m_GoToPageNClickedDelegate;
    public _ICRViewerEvents_StopButtonClickedEventHandler m_StopButtonClickedDelegate;
    public _ICRViewerEvents_RefreshButtonClickedEventHandler m_RefreshButtonClickedDelegate;
    public _ICRViewerEvents_PrintButtonClickedEventHandler m_PrintButtonClickedDelegate;
    public _ICRViewerEvents_GroupTreeButtonClickedEventHandler m_GroupTreeButtonClickedDelegate;
    public _ICRViewerEvents_ZoomLevelChangedEventHandler m_ZoomLevelChangedDelegate;
    public _ICRViewerEvents_SearchButtonClickedEventHandler m_SearchButtonClickedDelegate;
    public _ICRViewerEvents_DrillOnGroupEventHandler m_DrillOnGroupDelegate;
    public _ICRViewerEvents_DrillOnDetailEventHandler m_DrillOnDetailDelegate;
    public _ICRViewerEvents_ShowGroupEventHandler m_ShowGroupDelegate;
    public _ICRViewerEvents_SelectionFormulaButtonClickedEventHandler m_SelectionFormulaButtonClickedDelegate;
    public _ICRViewerEvents_SelectionFormulaBuiltEventHandler m_SelectionFormulaBuiltDelegate;
    public _ICRViewerEvents_ClickedEventHandler m_ClickedDelegate;
    public _ICRViewerEvents_DblClickedEventHandler m_DblClickedDelegate;
    public _ICRViewerEvents_DownloadStartedEventHandler m_DownloadStartedDelegate;
    public _ICRViewerEvents_DownloadFinishedEventHandler m_DownloadFinishedDelegate;
    public _ICRViewerEvents_ViewChangingEventHandler m_ViewChangingDelegate;
    public _ICRViewerEvents_ViewChangedEventHandler m_ViewChangedDelegate;
    public _ICRViewerEvents_OnReportSourceErrorEventHandler m_OnReportSourceErrorDelegate;
    public _ICRViewerEvents_ExportButtonClickedEventHandler m_ExportButtonClickedDelegate;
    public _ICRViewerEvents_SearchExpertButtonClickedEventHandler m_SearchExpertButtonClickedDelegate;
    public _ICRViewerEvents_DrillOnGraphEventHandler m_DrillOnGraphDelegate;
    public _ICRViewerEvents_DrillOnSubreportEventHandler m_DrillOnSubreportDelegate;
    /// <summary>
    /// The ref flag is passed on as out. With a handler attached, the handler must assign it, and
    /// that value overwrites the caller's. With no handler, the caller's flag comes back unchanged.
    /// The other ref bool events below follow the same pattern.
    /// </summary>
    public void CloseButtonClicked(ref bool a) {
      if (m_CloseButtonClickedDelegate != null) m_CloseButtonClickedDelegate(out a);
    }
    public void FirstPageButtonClicked(ref bool a) {
      if (m_FirstPageButtonClickedDelegate != null) m_FirstPageButtonClickedDelegate(out a);
    }
    public void LastPageButtonClicked(ref bool a) {
      if (m_LastPageButtonClickedDelegate != null) m_LastPageButtonClickedDelegate(out a);
    }
    public void PrevPageButtonClicked(ref bool a) {
      if (m_PrevPageButtonClickedDelegate != null) m_PrevPageButtonClickedDelegate(out a);
    }
    public void NextPageButtonClicked(ref bool a) {
      if (m_NextPageButtonClickedDelegate != null) m_NextPageButtonClickedDelegate(out a);
    }
    /// <summary>
    /// Only the flag returns to the caller; b is passed by value.
    /// </summary>
    public void GoToPageNClicked(ref bool a, Int16 b) {
      if (m_GoToPageNClickedDelegate != null) m_GoToPageNClickedDelegate(out a, b);
    }
    public void StopButtonClicked(CRLoadingType a, ref bool b) {
      if (m_StopButtonClickedDelegate != null) m_StopButtonClickedDelegate(a, out b);
    }
    public void RefreshButtonClicked(ref bool a) {
      if (m_RefreshButtonClickedDelegate != null) m_RefreshButtonClickedDelegate(out a);
    }
    public void PrintButtonClicked(ref bool a) {
      if (m_PrintButtonClickedDelegate != null) m_PrintButtonClickedDelegate(out a);
    }
    /// <summary>
    /// Events with no ref parameter, such as this one, send nothing back to the viewer.
    /// </summary>
    public void GroupTreeButtonClicked(bool a) {
      if (m_GroupTreeButtonClickedDelegate != null) m_GroupTreeButtonClickedDelegate(a);
    }
    public void ZoomLevelChanged(Int16 a) {
      if (m_ZoomLevelChangedDelegate != null) m_ZoomLevelChangedDelegate(a);
    }
    public void SearchButtonClicked(string a, ref bool b) {
      if (m_SearchButtonClickedDelegate != null) m_SearchButtonClickedDelegate(a, out b);
    }
    /// <summary>
    /// Unlike the flag, a stays ref, so a handler can read the incoming object and also replace it
    /// before it returns to the caller.
    /// </summary>
    public void DrillOnGroup(ref object a, CRDrillType b, ref bool c) {
      if (m_DrillOnGroupDelegate != null) m_DrillOnGroupDelegate(ref a, b, out c);
    }
    public void DrillOnDetail(ref object a, int b, ref bool c) {
      if (m_DrillOnDetailDelegate != null) m_DrillOnDetailDelegate(ref a, b, out c);
    }
    public void ShowGroup(ref object a, ref bool b) {
      if (m_ShowGroupDelegate != null) m_ShowGroupDelegate(ref a, out b);
    }
    /// <summary>
    /// Both the string and the flag are passed as out. A handler therefore cannot see the incoming
    /// string and must supply a new one. With no handler, the caller's string is left as it was.
    /// </summary>
    public void SelectionFormulaButtonClicked(ref string a, ref bool b) {
      if (m_SelectionFormulaButtonClickedDelegate != null) m_SelectionFormulaButtonClickedDelegate(out a, out b);
    }
    public void SelectionFormulaBuilt(string a, ref bool b) {
      if (m_SelectionFormulaBuiltDelegate != null) m_SelectionFormulaBuiltDelegate(a, out b);
    }
    /// <summary>
    /// Clicked and DblClicked differ only in the delegate they call: two Int32 values go by value,
    /// the object by ref, and the flag as out.
    /// </summary>
    public void Clicked(Int32 a, Int32 b, ref object c, ref bool d) {
      if (m_ClickedDelegate != null) m_ClickedDelegate(a, b, ref c, out d);
    }
    public void DblClicked(Int32 a, Int32 b, ref object c, ref bool d) {
      if (m_DblClickedDelegate != null) m_DblClickedDelegate(a, b, ref c, out d);
    }
    public void DownloadStarted(CRLoadingType a) {
      if (m_DownloadStartedDelegate != null) m_DownloadStartedDelegate(a);
    }
    public void DownloadFinished(CRLoadingType a) {
      if (m_DownloadFinishedDelegate != null) m_DownloadFinishedDelegate(a);
    }
    /// <summary>
    /// ViewChanging and ViewChanged forward both values by value and return nothing.
    /// </summary>
    public void ViewChanging(Int32 a, Int32 b) {
      if (m_ViewChangingDelegate != null) m_ViewChangingDelegate(a, b);
    }
    public void ViewChanged(Int32 a, Int32 b) {
      if (m_ViewChangedDelegate != null) m_ViewChangedDelegate(a, b);
    }
    /// <summary>
    /// a and b go to the handler by value; only c is written back.
    /// </summary>
    public void OnReportSourceError(string a, int b, ref bool c) {
      if (m_OnReportSourceErrorDelegate != null) m_OnReportSourceErrorDelegate(a, b, out c);
    }
    public void ExportButtonClicked(ref bool a) {
      if (m_ExportButtonClickedDelegate != null) m_ExportButtonClickedDelegate(out a);
    }
    public void SearchExpertButtonClicked(ref bool a) {
      if (m_SearchExpertButtonClickedDelegate != null) m_SearchExpertButtonClickedDelegate(out a);
    }
    public void DrillOnGraph(Int32 a, Int32 b, Int32 c, ref bool d) {
      if (m_DrillOnGraphDelegate != null) m_DrillOnGraphDelegate(a, b, c, out d);
    }
    /// <summary>
    /// Only a and f can carry values back, a as ref and f as out. The two strings and the two Int32
    /// values are inputs only.
    /// </summary>
    public void DrillOnSubreport(ref object a, string b, string c, Int32 d, Int32 e, ref bool f) {
      if (m_DrillOnSubreportDelegate != null) m_DrillOnSubreportDelegate(ref a, b, c, d, e, out f);
    }
    /// <summary>
    /// The internal constructor limits creation to this assembly. Every delegate starts null, so
    /// each event method does nothing until a handler is assigned.
    /// </summary>
    internal _ICRViewerEvents_SinkHelper() {
      m_dwCookie = 0;
      m_CloseButtonClickedDelegate = null;
      m_FirstPageButtonClickedDelegate = null;
      m_LastPageButtonClickedDelegate = null;
      m_PrevPageButtonClickedDelegate = null;
      m_NextPageButtonClickedDelegate = null;
      m_GoToPageNClickedDelegate = null;
      m_StopButtonClickedDelegate = null;
      m_RefreshButtonClickedDelegate = null;
      m_PrintButtonClickedDelegate = null;
      m_GroupTreeButtonClickedDelegate = null;
      m_ZoomLevelChangedDelegate = null;
      m_SearchButtonClickedDelegate = null;
      m_DrillOnGroupDelegate = null;
      m_DrillOnDetailDelegate = null;
      m_ShowGroupDelegate = null;
      m_SelectionFormulaButtonClickedDelegate = null;
      m_SelectionFormulaBuiltDelegate = null;
      m_ClickedDelegate = null;
      m_DblClickedDelegate = null;
      m_DownloadStartedDelegate = null;
      m_DownloadFinishedDelegate = null;
      m_ViewChangingDelegate = null;
      m_ViewChangedDelegate = null;
      m_OnReportSourceErrorDelegate = null;
      m_ExportButtonClickedDelegate = null;
      m_SearchExpertButtonClickedDelegate = null;
      m_DrillOnGraphDelegate = null;
      m_DrillOnSubreportDelegate = null;
    }
  }
}
