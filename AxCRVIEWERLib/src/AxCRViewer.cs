// The viewer control that the event multicaster of this file raises its events on: one
// event and one Raise method for each event class; nothing else uses it.
namespace AxCRVIEWERLib {

    /// <summary>
    /// Each public event is paired with an internal Raise method that passes the given sender and
    /// event object straight to the subscribers. The sender may therefore be something other than
    /// this control. Because the Raise methods are internal, only code in this assembly can fire
    /// the events, and outside code can only subscribe or unsubscribe. This file imports no other
    /// namespace, so each handler type named here resolves within AxCRVIEWERLib and is a different
    /// type from any CRVIEWERLib delegate that shares its name.
    /// </summary>
    public class AxCRViewer : System.Windows.Forms.Control {
        public event _ICRViewerEvents_CloseButtonClickedEventHandler CloseButtonClicked;
        /// <summary>
        /// The null test means that raising an event with no subscriber does nothing and throws
        /// nothing. When there are several handlers, each runs synchronously in subscription order
        /// before this method returns.
        /// </summary>
        internal void RaiseOnCloseButtonClicked(object sender, _ICRViewerEvents_CloseButtonClickedEvent e) { if (CloseButtonClicked != null) CloseButtonClicked(sender, e); }
        public event _ICRViewerEvents_FirstPageButtonClickedEventHandler FirstPageButtonClicked;
        /// <summary>
        /// Every Raise method below works the same way. An exception thrown by a handler passes out
        /// to the caller of the Raise method, and any handlers later in the list are not called.
        /// </summary>
        internal void RaiseOnFirstPageButtonClicked(object sender, _ICRViewerEvents_FirstPageButtonClickedEvent e) { if (FirstPageButtonClicked != null) FirstPageButtonClicked(sender, e); }
        public event _ICRViewerEvents_LastPageButtonClickedEventHandler LastPageButtonClicked;
        internal void RaiseOnLastPageButtonClicked(object sender, _ICRViewerEvents_LastPageButtonClickedEvent e) { if (LastPageButtonClicked != null) LastPageButtonClicked(sender, e); }
        public event _ICRViewerEvents_PrevPageButtonClickedEventHandler PrevPageButtonClicked;
        internal void RaiseOnPrevPageButtonClicked(object sender, _ICRViewerEvents_PrevPageButtonClickedEvent e) { if (PrevPageButtonClicked != null) PrevPageButtonClicked(sender, e); }
        public event _ICRViewerEvents_NextPageButtonClickedEventHandler NextPageButtonClicked;
        /// <summary>
        /// Each page-button event has its own Raise method, and none of them raises another, so a
        /// subscriber to NextPageButtonClicked hears nothing when RaiseOnLastPageButtonClicked is
        /// called.
        /// </summary>
        internal void RaiseOnNextPageButtonClicked(object sender, _ICRViewerEvents_NextPageButtonClickedEvent e) { if (NextPageButtonClicked != null) NextPageButtonClicked(sender, e); }
        public event _ICRViewerEvents_GoToPageNClickedEventHandler GoToPageNClicked;
        internal void RaiseOnGoToPageNClicked(object sender, _ICRViewerEvents_GoToPageNClickedEvent e) { if (GoToPageNClicked != null) GoToPageNClicked(sender, e); }
        public event _ICRViewerEvents_StopButtonClickedEventHandler StopButtonClicked;
        internal void RaiseOnStopButtonClicked(object sender, _ICRViewerEvents_StopButtonClickedEvent e) { if (StopButtonClicked != null) StopButtonClicked(sender, e); }
        public event _ICRViewerEvents_RefreshButtonClickedEventHandler RefreshButtonClicked;
        internal void RaiseOnRefreshButtonClicked(object sender, _ICRViewerEvents_RefreshButtonClickedEvent e) { if (RefreshButtonClicked != null) RefreshButtonClicked(sender, e); }
        public event _ICRViewerEvents_PrintButtonClickedEventHandler PrintButtonClicked;
        internal void RaiseOnPrintButtonClicked(object sender, _ICRViewerEvents_PrintButtonClickedEvent e) { if (PrintButtonClicked != null) PrintButtonClicked(sender, e); }
        public event _ICRViewerEvents_GroupTreeButtonClickedEventHandler GroupTreeButtonClicked;
        internal void RaiseOnGroupTreeButtonClicked(object sender, _ICRViewerEvents_GroupTreeButtonClickedEvent e) { if (GroupTreeButtonClicked != null) GroupTreeButtonClicked(sender, e); }
        public event _ICRViewerEvents_ZoomLevelChangedEventHandler ZoomLevelChanged;
        internal void RaiseOnZoomLevelChanged(object sender, _ICRViewerEvents_ZoomLevelChangedEvent e) { if (ZoomLevelChanged != null) ZoomLevelChanged(sender, e); }
        public event _ICRViewerEvents_SearchButtonClickedEventHandler SearchButtonClicked;
        internal void RaiseOnSearchButtonClicked(object sender, _ICRViewerEvents_SearchButtonClickedEvent e) { if (SearchButtonClicked != null) SearchButtonClicked(sender, e); }
        public event _ICRViewerEvents_DrillOnGroupEventHandler DrillOnGroup;
        internal void RaiseOnDrillOnGroup(object sender, _ICRViewerEvents_DrillOnGroupEvent e) { if (DrillOnGroup != null) DrillOnGroup(sender, e); }
        public event _ICRViewerEvents_DrillOnDetailEventHandler DrillOnDetail;
        internal void RaiseOnDrillOnDetail(object sender, _ICRViewerEvents_DrillOnDetailEvent e) { if (DrillOnDetail != null) DrillOnDetail(sender, e); }
        public event _ICRViewerEvents_ShowGroupEventHandler ShowGroupEvent;
        /// <summary>
        /// This event is named ShowGroupEvent rather than ShowGroup, and its Raise method takes its
        /// name from the event, so callers must use RaiseOnShowGroupEvent.
        /// </summary>
        internal void RaiseOnShowGroupEvent(object sender, _ICRViewerEvents_ShowGroupEvent e) { if (ShowGroupEvent != null) ShowGroupEvent(sender, e); }
        public event _ICRViewerEvents_SelectionFormulaButtonClickedEventHandler SelectionFormulaButtonClicked;
        internal void RaiseOnSelectionFormulaButtonClicked(object sender, _ICRViewerEvents_SelectionFormulaButtonClickedEvent e) { if (SelectionFormulaButtonClicked != null) SelectionFormulaButtonClicked(sender, e); }
        public event _ICRViewerEvents_SelectionFormulaBuiltEventHandler SelectionFormulaBuilt;
        internal void RaiseOnSelectionFormulaBuilt(object sender, _ICRViewerEvents_SelectionFormulaBuiltEvent e) { if (SelectionFormulaBuilt != null) SelectionFormulaBuilt(sender, e); }
        public event _ICRViewerEvents_ClickedEventHandler Clicked;
        /// <summary>
        /// RaiseOnClicked fires only Clicked. The DblClicked path below does not call it, so a
        /// caller that wants both events must call both methods.
        /// </summary>
        internal void RaiseOnClicked(object sender, _ICRViewerEvents_ClickedEvent e) { if (Clicked != null) Clicked(sender, e); }
        public event _ICRViewerEvents_DblClickedEventHandler DblClicked;
        internal void RaiseOnDblClicked(object sender, _ICRViewerEvents_DblClickedEvent e) { if (DblClicked != null) DblClicked(sender, e); }
        public event _ICRViewerEvents_DownloadStartedEventHandler DownloadStarted;
        /// <summary>
        /// DownloadStarted and DownloadFinished are independent. This class does not track whether
        /// a start was raised before a finish, and the order depends entirely on the callers.
        /// </summary>
        internal void RaiseOnDownloadStarted(object sender, _ICRViewerEvents_DownloadStartedEvent e) { if (DownloadStarted != null) DownloadStarted(sender, e); }
        public event _ICRViewerEvents_DownloadFinishedEventHandler DownloadFinished;
        internal void RaiseOnDownloadFinished(object sender, _ICRViewerEvents_DownloadFinishedEvent e) { if (DownloadFinished != null) DownloadFinished(sender, e); }
        public event _ICRViewerEvents_ViewChangingEventHandler ViewChanging;
        /// <summary>
        /// ViewChanging and ViewChanged are raised by separate methods with no link between them,
        /// so the caller decides whether, and in what order, each one fires.
        /// </summary>
        internal void RaiseOnViewChanging(object sender, _ICRViewerEvents_ViewChangingEvent e) { if (ViewChanging != null) ViewChanging(sender, e); }
        public event _ICRViewerEvents_ViewChangedEventHandler ViewChanged;
        internal void RaiseOnViewChanged(object sender, _ICRViewerEvents_ViewChangedEvent e) { if (ViewChanged != null) ViewChanged(sender, e); }
        public event _ICRViewerEvents_OnReportSourceErrorEventHandler OnReportSourceError;
        /// <summary>
        /// The event is itself named OnReportSourceError, so its Raise method carries a doubled
        /// prefix: RaiseOnOnReportSourceError.
        /// </summary>
        internal void RaiseOnOnReportSourceError(object sender, _ICRViewerEvents_OnReportSourceErrorEvent e) { if (OnReportSourceError != null) OnReportSourceError(sender, e); }
        public event _ICRViewerEvents_ExportButtonClickedEventHandler ExportButtonClicked;
        internal void RaiseOnExportButtonClicked(object sender, _ICRViewerEvents_ExportButtonClickedEvent e) { if (ExportButtonClicked != null) ExportButtonClicked(sender, e); }
        public event _ICRViewerEvents_SearchExpertButtonClickedEventHandler SearchExpertButtonClicked;
        internal void RaiseOnSearchExpertButtonClicked(object sender, _ICRViewerEvents_SearchExpertButtonClickedEvent e) { if (SearchExpertButtonClicked != null) SearchExpertButtonClicked(sender, e); }
        public event _ICRViewerEvents_DrillOnGraphEventHandler DrillOnGraph;
        internal void RaiseOnDrillOnGraph(object sender, _ICRViewerEvents_DrillOnGraphEvent e) { if (DrillOnGraph != null) DrillOnGraph(sender, e); }
        public event _ICRViewerEvents_DrillOnSubreportEventHandler DrillOnSubreport;
        /// <summary>
        /// To add an event, declare a public event of its handler type and an internal Raise method
        /// with the same null check, because callers reach the events only through these methods.
        /// </summary>
        internal void RaiseOnDrillOnSubreport(object sender, _ICRViewerEvents_DrillOnSubreportEvent e) { if (DrillOnSubreport != null) DrillOnSubreport(sender, e); }
    }

}
