/*
 * Bridges the report viewer's COM event interface to .NET events. For each COM callback, the
 * multicaster builds a small mutable event object and passes it, with the owning AxCRViewer as
 * sender, to that control's matching RaiseOn method. It then copies the writable fields back into
 * the callback's ref parameters. Constructor arguments carry what the COM source supplies, while
 * useDefault and any field mirroring a ref parameter are how .NET code answers. The copy-back runs
 * only after the RaiseOn call returns, so answers must be stored on the event object during that
 * call. The delegate types at the end give every event object a sender-plus-event handler
 * signature.
 */
namespace AxCRVIEWERLib {

    /// <summary>
    /// Carries no input. useDefault starts false, as every uninitialised bool field does, and its
    /// value after the RaiseOn call is written back to the COM caller's ref flag.
    /// </summary>
    public class _ICRViewerEvents_CloseButtonClickedEvent {
        public bool useDefault;
    }
    /// <summary>
    /// Same shape as the close-button event: useDefault is the only field, and it travels back to
    /// FirstPageButtonClicked's ref argument.
    /// </summary>
    public class _ICRViewerEvents_FirstPageButtonClickedEvent {
        public bool useDefault;
    }
    /// <summary>
    /// Only useDefault is returned, through LastPageButtonClicked's ref argument.
    /// </summary>
    public class _ICRViewerEvents_LastPageButtonClickedEvent {
        public bool useDefault;
    }
    /// <summary>
    /// Only useDefault is returned, through PrevPageButtonClicked's ref argument.
    /// </summary>
    public class _ICRViewerEvents_PrevPageButtonClickedEvent {
        public bool useDefault;
    }
    /// <summary>
    /// Only useDefault is returned, through NextPageButtonClicked's ref argument.
    /// </summary>
    public class _ICRViewerEvents_NextPageButtonClickedEvent {
        public bool useDefault;
    }
    /// <summary>
    /// pageNumber is input only: GoToPageNClicked copies back just useDefault, so a handler that
    /// edits pageNumber changes nothing on the COM side.
    /// </summary>
    public class _ICRViewerEvents_GoToPageNClickedEvent {
        public bool useDefault;
        /// <summary>
        /// Declared short, matching the COM callback's argument; DrillOnGraphEvent and
        /// DrillOnSubreportEvent use int for their page numbers.
        /// </summary>
        public short pageNumber;

        public _ICRViewerEvents_GoToPageNClickedEvent( short pageNumber) {
            this.pageNumber = pageNumber;
        }
    }
    /// <summary>
    /// loadingType is handed in by StopButtonClicked and is not read back, so only useDefault
    /// reaches the COM caller.
    /// </summary>
    public class _ICRViewerEvents_StopButtonClickedEvent {
        public CRVIEWERLib.CRLoadingType loadingType;
        public bool useDefault;

        public _ICRViewerEvents_StopButtonClickedEvent(CRVIEWERLib.CRLoadingType loadingType) {
            this.loadingType = loadingType;
        }
    }
    /// <summary>
    /// Only useDefault is returned, through RefreshButtonClicked's ref argument.
    /// </summary>
    public class _ICRViewerEvents_RefreshButtonClickedEvent {
        public bool useDefault;
    }
    /// <summary>
    /// Only useDefault is returned, through PrintButtonClicked's ref argument.
    /// </summary>
    public class _ICRViewerEvents_PrintButtonClickedEvent {
        public bool useDefault;
    }
    /// <summary>
    /// Pure notification with no useDefault field: GroupTreeButtonClicked has no ref parameter, so
    /// nothing set on this object goes back to COM.
    /// </summary>
    public class _ICRViewerEvents_GroupTreeButtonClickedEvent {
        public bool visible;

        public _ICRViewerEvents_GroupTreeButtonClickedEvent(bool visible) {
            this.visible = visible;
        }
    }
    /// <summary>
    /// Pure notification: ZoomLevelChanged returns nothing, so changing zoomLevel in a handler has
    /// no effect on the viewer.
    /// </summary>
    public class _ICRViewerEvents_ZoomLevelChangedEvent {
        public short zoomLevel;

        public _ICRViewerEvents_ZoomLevelChangedEvent(short zoomLevel) {
            this.zoomLevel = zoomLevel;
        }
    }
    /// <summary>
    /// searchText is input only; SearchButtonClicked returns just useDefault, so a handler cannot
    /// rewrite the search text through this object.
    /// </summary>
    public class _ICRViewerEvents_SearchButtonClickedEvent {
        public string searchText;
        public bool useDefault;

        public _ICRViewerEvents_SearchButtonClickedEvent(string searchText) {
            this.searchText = searchText;
        }
    }
    /// <summary>
    /// groupNameList round-trips: it is seeded from DrillOnGroup's ref argument and then copied
    /// back, so a handler may replace it. drillType is input only.
    /// </summary>
    public class _ICRViewerEvents_DrillOnGroupEvent {
        public object groupNameList;
        public CRVIEWERLib.CRDrillType drillType;
        public bool useDefault;

        public _ICRViewerEvents_DrillOnGroupEvent(object groupNameList, CRVIEWERLib.CRDrillType drillType) {
            this.groupNameList = groupNameList;
            this.drillType = drillType;
        }
    }
    /// <summary>
    /// fieldValues round-trips through DrillOnDetail's ref argument, while selectedFieldIndex is
    /// input only and is not copied back.
    /// </summary>
    public class _ICRViewerEvents_DrillOnDetailEvent {
        public object fieldValues;
        public int selectedFieldIndex;
        public bool useDefault;

        public _ICRViewerEvents_DrillOnDetailEvent(object fieldValues, int selectedFieldIndex) {
            this.fieldValues = fieldValues;
            this.selectedFieldIndex = selectedFieldIndex;
        }
    }
    /// <summary>
    /// groupNameList round-trips through ShowGroup's ref argument. Note that the parent method
    /// called is RaiseOnShowGroupEvent rather than the RaiseOnX naming the other events use.
    /// </summary>
    public class _ICRViewerEvents_ShowGroupEvent {
        public object groupNameList;
        public bool useDefault;

        public _ICRViewerEvents_ShowGroupEvent(object groupNameList) {
            this.groupNameList = groupNameList;
        }
    }
    /// <summary>
    /// Unlike its siblings, this type has no constructor, so selctionFormula starts null rather
    /// than holding the caller's value. SelectionFormulaButtonClicked then writes it back
    /// unconditionally.
    /// </summary>
    public class _ICRViewerEvents_SelectionFormulaButtonClickedEvent {
        public string selctionFormula;
        public bool useDefault;
    }
    /// <summary>
    /// selctionFormula is input only here; SelectionFormulaBuilt receives it by value and returns
    /// only useDefault.
    /// </summary>
    public class _ICRViewerEvents_SelectionFormulaBuiltEvent {
        public string selctionFormula;
        public bool useDefault;

        public _ICRViewerEvents_SelectionFormulaBuiltEvent(string selctionFormula) {
            this.selctionFormula = selctionFormula;
        }
    }
    /// <summary>
    /// x and y are input only. eventInfo is seeded from the caller's ref argument and copied back
    /// after the raise, so a handler can replace it.
    /// </summary>
    public class _ICRViewerEvents_ClickedEvent {
        public int x;
        public int y;
        public object eventInfo;
        public bool useDefault;

        public _ICRViewerEvents_ClickedEvent(int x, int y, object eventInfo) {
            this.x = x;
            this.y = y;
            this.eventInfo = eventInfo;
        }
    }
    /// <summary>
    /// Same layout and copy-back rules as the single-click event, fed by DblClicked.
    /// </summary>
    public class _ICRViewerEvents_DblClickedEvent {
        public int x;
        public int y;
        public object eventInfo;
        public bool useDefault;

        public _ICRViewerEvents_DblClickedEvent(int x, int y, object eventInfo) {
            this.x = x;
            this.y = y;
            this.eventInfo = eventInfo;
        }
    }
    /// <summary>
    /// Notification only: DownloadStarted has no ref parameter, and this type has no useDefault
    /// field.
    /// </summary>
    public class _ICRViewerEvents_DownloadStartedEvent {
        public CRVIEWERLib.CRLoadingType loadingType;

        public _ICRViewerEvents_DownloadStartedEvent(CRVIEWERLib.CRLoadingType loadingType) {
            this.loadingType = loadingType;
        }
    }
    /// <summary>
    /// Notification only; mirrors the download-started event, raised from DownloadFinished.
    /// </summary>
    public class _ICRViewerEvents_DownloadFinishedEvent {
        public CRVIEWERLib.CRLoadingType loadingType;

        public _ICRViewerEvents_DownloadFinishedEvent(CRVIEWERLib.CRLoadingType loadingType) {
            this.loadingType = loadingType;
        }
    }
    /// <summary>
    /// Both indices are input only. ViewChanging returns nothing, so a handler cannot veto or
    /// redirect the change through this object.
    /// </summary>
    public class _ICRViewerEvents_ViewChangingEvent {
        public int oldViewIndex;
        public int newViewIndex;

        public _ICRViewerEvents_ViewChangingEvent(int oldViewIndex, int newViewIndex) {
            this.oldViewIndex = oldViewIndex;
            this.newViewIndex = newViewIndex;
        }
    }
    /// <summary>
    /// Same fields as the view-changing event. It is raised from ViewChanged, which likewise
    /// returns nothing.
    /// </summary>
    public class _ICRViewerEvents_ViewChangedEvent {
        public int oldViewIndex;
        public int newViewIndex;

        public _ICRViewerEvents_ViewChangedEvent(int oldViewIndex, int newViewIndex) {
            this.oldViewIndex = oldViewIndex;
            this.newViewIndex = newViewIndex;
        }
    }
    /// <summary>
    /// errorMsg and errorCode are input only; OnReportSourceError returns just useDefault to the
    /// COM caller.
    /// </summary>
    public class _ICRViewerEvents_OnReportSourceErrorEvent {
        public string errorMsg;
        public int errorCode;
        public bool useDefault;

        public _ICRViewerEvents_OnReportSourceErrorEvent(string errorMsg, int errorCode) {
            this.errorMsg = errorMsg;
            this.errorCode = errorCode;
        }
    }
    /// <summary>
    /// Only useDefault is returned, through ExportButtonClicked's ref argument.
    /// </summary>
    public class _ICRViewerEvents_ExportButtonClickedEvent {
        public bool useDefault;
    }
    /// <summary>
    /// Only useDefault is returned, through SearchExpertButtonClicked's ref argument.
    /// </summary>
    public class _ICRViewerEvents_SearchExpertButtonClickedEvent {
        public bool useDefault;
    }
    /// <summary>
    /// pageNumber, x and y are input only; DrillOnGraph copies back just useDefault.
    /// </summary>
    public class _ICRViewerEvents_DrillOnGraphEvent {
        public int pageNumber;
        public int x;
        public int y;
        public bool useDefault;

        public _ICRViewerEvents_DrillOnGraphEvent(int pageNumber, int x, int y) {
            this.pageNumber = pageNumber;
            this.x = x;
            this.y = y;
        }
    }
    /// <summary>
    /// Of the five constructor inputs, only groupNameList is copied back by DrillOnSubreport. Edits
    /// to subreportName, title, pageNumber or index stay on the .NET side.
    /// </summary>
    public class _ICRViewerEvents_DrillOnSubreportEvent {
        public object groupNameList;
        public string subreportName;
        public string title;
        public int pageNumber;
        public int index;
        public bool useDefault;

        public _ICRViewerEvents_DrillOnSubreportEvent(object groupNameList, string subreportName, string title, int pageNumber, int index) {
            this.groupNameList = groupNameList;
            this.subreportName = subreportName;
            this.title = title;
            this.pageNumber = pageNumber;
            this.index = index;
        }
    }

    //
    // Event Multicaster
    //

    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class AxCRViewerEventMulticaster : CRVIEWERLib._ICRViewerEvents {

        /// <summary>
        /// Set once by the constructor and never reassigned. Every callback dereferences it without
        /// a check, so a null parent makes the first callback throw NullReferenceException.
        /// </summary>
        private AxCRViewer parent;

        /// <summary>
        /// Binds the multicaster to one control, which becomes both the target of every RaiseOn
        /// call and the sender passed with it.
        /// </summary>
        public AxCRViewerEventMulticaster(AxCRViewer parent) {
            this.parent = parent;
        }

        /// <summary>
        /// Pattern for every answering callback: build the event object, raise it on parent, then
        /// assign e.useDefault to the ref flag. If the assignment moved before the raise, the
        /// caller would always receive false.
        /// </summary>
        public virtual void CloseButtonClicked(ref bool useDefault) {
            _ICRViewerEvents_CloseButtonClickedEvent e = new _ICRViewerEvents_CloseButtonClickedEvent();
            parent.RaiseOnCloseButtonClicked(parent, e);
            useDefault = e.useDefault;
        }

        public virtual void FirstPageButtonClicked(ref bool useDefault) {
            _ICRViewerEvents_FirstPageButtonClickedEvent e = new _ICRViewerEvents_FirstPageButtonClickedEvent();
            parent.RaiseOnFirstPageButtonClicked(parent, e);
            useDefault = e.useDefault;
        }

        public virtual void LastPageButtonClicked(ref bool useDefault) {
            _ICRViewerEvents_LastPageButtonClickedEvent e = new _ICRViewerEvents_LastPageButtonClickedEvent();
            parent.RaiseOnLastPageButtonClicked(parent, e);
            useDefault = e.useDefault;
        }

        public virtual void PrevPageButtonClicked(ref bool useDefault) {
            _ICRViewerEvents_PrevPageButtonClickedEvent e = new _ICRViewerEvents_PrevPageButtonClickedEvent();
            parent.RaiseOnPrevPageButtonClicked(parent, e);
            useDefault = e.useDefault;
        }

        public virtual void NextPageButtonClicked(ref bool useDefault) {
            _ICRViewerEvents_NextPageButtonClickedEvent e = new _ICRViewerEvents_NextPageButtonClickedEvent();
            parent.RaiseOnNextPageButtonClicked(parent, e);
            useDefault = e.useDefault;
        }

        /// <summary>
        /// useDefault comes before pageNumber here, matching the COM interface's parameter order.
        /// The event constructor takes only the page number.
        /// </summary>
        public virtual void GoToPageNClicked(ref bool useDefault, short pageNumber) {
            _ICRViewerEvents_GoToPageNClickedEvent e = new _ICRViewerEvents_GoToPageNClickedEvent(pageNumber);
            parent.RaiseOnGoToPageNClicked(parent, e);
            useDefault = e.useDefault;
        }

        /// <summary>
        /// The loadingType argument comes first here, unlike most callbacks, where the ref flag
        /// leads. The order must match the COM interface.
        /// </summary>
        public virtual void StopButtonClicked(CRVIEWERLib.CRLoadingType loadingType, ref bool useDefault) {
            _ICRViewerEvents_StopButtonClickedEvent e = new _ICRViewerEvents_StopButtonClickedEvent(loadingType);
            parent.RaiseOnStopButtonClicked(parent, e);
            useDefault = e.useDefault;
        }

        public virtual void RefreshButtonClicked(ref bool useDefault) {
            _ICRViewerEvents_RefreshButtonClickedEvent e = new _ICRViewerEvents_RefreshButtonClickedEvent();
            parent.RaiseOnRefreshButtonClicked(parent, e);
            useDefault = e.useDefault;
        }

        public virtual void PrintButtonClicked(ref bool useDefault) {
            _ICRViewerEvents_PrintButtonClickedEvent e = new _ICRViewerEvents_PrintButtonClickedEvent();
            parent.RaiseOnPrintButtonClicked(parent, e);
            useDefault = e.useDefault;
        }

        /// <summary>
        /// No ref parameter, so once the raise returns, nothing on e is read again.
        /// </summary>
        public virtual void GroupTreeButtonClicked(bool visible) {
            _ICRViewerEvents_GroupTreeButtonClickedEvent e = new _ICRViewerEvents_GroupTreeButtonClickedEvent(visible);
            parent.RaiseOnGroupTreeButtonClicked(parent, e);
        }

        /// <summary>
        /// Notification only; e is discarded after the raise.
        /// </summary>
        public virtual void ZoomLevelChanged(short zoomLevel) {
            _ICRViewerEvents_ZoomLevelChangedEvent e = new _ICRViewerEvents_ZoomLevelChangedEvent(zoomLevel);
            parent.RaiseOnZoomLevelChanged(parent, e);
        }

        public virtual void SearchButtonClicked(string searchText, ref bool useDefault) {
            _ICRViewerEvents_SearchButtonClickedEvent e = new _ICRViewerEvents_SearchButtonClickedEvent(searchText);
            parent.RaiseOnSearchButtonClicked(parent, e);
            useDefault = e.useDefault;
        }

        /// <summary>
        /// groupNameList is written back even if no handler touched it. The value is then the same
        /// reference that came in: for example, an incoming array A that is left alone returns as
        /// A.
        /// </summary>
        public virtual void DrillOnGroup(ref object groupNameList, CRVIEWERLib.CRDrillType drillType, ref bool useDefault) {
            _ICRViewerEvents_DrillOnGroupEvent e = new _ICRViewerEvents_DrillOnGroupEvent(groupNameList, drillType);
            parent.RaiseOnDrillOnGroup(parent, e);
            groupNameList = e.groupNameList;
            useDefault = e.useDefault;
        }

        /// <summary>
        /// Round-trips fieldValues exactly as DrillOnGroup does groupNameList. selectedFieldIndex
        /// is passed in and never returned.
        /// </summary>
        public virtual void DrillOnDetail(ref object fieldValues, int selectedFieldIndex, ref bool useDefault) {
            _ICRViewerEvents_DrillOnDetailEvent e = new _ICRViewerEvents_DrillOnDetailEvent(fieldValues, selectedFieldIndex);
            parent.RaiseOnDrillOnDetail(parent, e);
            fieldValues = e.fieldValues;
            useDefault = e.useDefault;
        }

        /// <summary>
        /// Same round-trip as DrillOnGroup, without a drill type.
        /// </summary>
        public virtual void ShowGroup(ref object groupNameList, ref bool useDefault) {
            _ICRViewerEvents_ShowGroupEvent e = new _ICRViewerEvents_ShowGroupEvent(groupNameList);
            parent.RaiseOnShowGroupEvent(parent, e);
            groupNameList = e.groupNameList;
            useDefault = e.useDefault;
        }

        /// <summary>
        /// The incoming selctionFormula is not given to the event object, so handlers cannot read
        /// it here. If no handler assigns e.selctionFormula, the caller's ref string is overwritten
        /// with null.
        /// </summary>
        public virtual void SelectionFormulaButtonClicked(ref string selctionFormula, ref bool useDefault) {
            _ICRViewerEvents_SelectionFormulaButtonClickedEvent e = new _ICRViewerEvents_SelectionFormulaButtonClickedEvent();
            parent.RaiseOnSelectionFormulaButtonClicked(parent, e);
            selctionFormula = e.selctionFormula;
            useDefault = e.useDefault;
        }

        /// <summary>
        /// Takes the formula by value, so only useDefault flows back.
        /// </summary>
        public virtual void SelectionFormulaBuilt(string selctionFormula, ref bool useDefault) {
            _ICRViewerEvents_SelectionFormulaBuiltEvent e = new _ICRViewerEvents_SelectionFormulaBuiltEvent(selctionFormula);
            parent.RaiseOnSelectionFormulaBuilt(parent, e);
            useDefault = e.useDefault;
        }

        /// <summary>
        /// eventInfo is passed in, offered to handlers, then copied back before useDefault. x and y
        /// are input only.
        /// </summary>
        public virtual void Clicked(int x, int y, ref object eventInfo, ref bool useDefault) {
            _ICRViewerEvents_ClickedEvent e = new _ICRViewerEvents_ClickedEvent(x, y, eventInfo);
            parent.RaiseOnClicked(parent, e);
            eventInfo = e.eventInfo;
            useDefault = e.useDefault;
        }

        /// <summary>
        /// Identical flow to Clicked, using the double-click event type and raise method.
        /// </summary>
        public virtual void DblClicked(int x, int y, ref object eventInfo, ref bool useDefault) {
            _ICRViewerEvents_DblClickedEvent e = new _ICRViewerEvents_DblClickedEvent(x, y, eventInfo);
            parent.RaiseOnDblClicked(parent, e);
            eventInfo = e.eventInfo;
            useDefault = e.useDefault;
        }

        /// <summary>
        /// Notification only; no value returns to COM.
        /// </summary>
        public virtual void DownloadStarted(CRVIEWERLib.CRLoadingType loadingType) {
            _ICRViewerEvents_DownloadStartedEvent e = new _ICRViewerEvents_DownloadStartedEvent(loadingType);
            parent.RaiseOnDownloadStarted(parent, e);
        }

        /// <summary>
        /// Notification only; no value returns to COM.
        /// </summary>
        public virtual void DownloadFinished(CRVIEWERLib.CRLoadingType loadingType) {
            _ICRViewerEvents_DownloadFinishedEvent e = new _ICRViewerEvents_DownloadFinishedEvent(loadingType);
            parent.RaiseOnDownloadFinished(parent, e);
        }

        /// <summary>
        /// Notification only. Because the COM signature has no ref parameter, there is no way to
        /// cancel the view change.
        /// </summary>
        public virtual void ViewChanging(int oldViewIndex, int newViewIndex) {
            _ICRViewerEvents_ViewChangingEvent e = new _ICRViewerEvents_ViewChangingEvent(oldViewIndex, newViewIndex);
            parent.RaiseOnViewChanging(parent, e);
        }

        /// <summary>
        /// Notification only; both indices are informational.
        /// </summary>
        public virtual void ViewChanged(int oldViewIndex, int newViewIndex) {
            _ICRViewerEvents_ViewChangedEvent e = new _ICRViewerEvents_ViewChangedEvent(oldViewIndex, newViewIndex);
            parent.RaiseOnViewChanged(parent, e);
        }

        /// <summary>
        /// The parent method is named RaiseOnOnReportSourceError, with On doubled, because the COM
        /// event name itself starts with On.
        /// </summary>
        public virtual void OnReportSourceError(string errorMsg, int errorCode, ref bool useDefault) {
            _ICRViewerEvents_OnReportSourceErrorEvent e = new _ICRViewerEvents_OnReportSourceErrorEvent(errorMsg, errorCode);
            parent.RaiseOnOnReportSourceError(parent, e);
            useDefault = e.useDefault;
        }

        /// <summary>
        /// Only useDefault is returned to COM.
        /// </summary>
        public virtual void ExportButtonClicked(ref bool useDefault) {
            _ICRViewerEvents_ExportButtonClickedEvent e = new _ICRViewerEvents_ExportButtonClickedEvent();
            parent.RaiseOnExportButtonClicked(parent, e);
            useDefault = e.useDefault;
        }

        /// <summary>
        /// Only useDefault is returned to COM.
        /// </summary>
        public virtual void SearchExpertButtonClicked(ref bool useDefault) {
            _ICRViewerEvents_SearchExpertButtonClickedEvent e = new _ICRViewerEvents_SearchExpertButtonClickedEvent();
            parent.RaiseOnSearchExpertButtonClicked(parent, e);
            useDefault = e.useDefault;
        }


        /// <summary>
        /// Only useDefault is returned. The page and coordinates reach handlers as plain ints.
        /// </summary>
        public virtual void DrillOnGraph(int pageNumber, int x, int y, ref bool useDefault) {
            _ICRViewerEvents_DrillOnGraphEvent e = new _ICRViewerEvents_DrillOnGraphEvent(pageNumber, x, y);
            parent.RaiseOnDrillOnGraph(parent, e);
            useDefault = e.useDefault;
        }

        /// <summary>
        /// Of the callback's inputs, only groupNameList and useDefault are copied back. Both are
        /// assigned unconditionally, so an untouched groupNameList comes back as the same
        /// reference.
        /// </summary>
        public virtual void DrillOnSubreport(ref object groupNameList, string subreportName, string title, int pageNumber, int index, ref bool useDefault) {
            _ICRViewerEvents_DrillOnSubreportEvent e = new _ICRViewerEvents_DrillOnSubreportEvent(groupNameList, subreportName, title, pageNumber, index);
            parent.RaiseOnDrillOnSubreport(parent, e);
            groupNameList = e.groupNameList;
            useDefault = e.useDefault;
        }
    }

    //
    // Event Handlers to match that of source (COM) interface
    //

    public delegate void _ICRViewerEvents_ClickedEventHandler(object sender, _ICRViewerEvents_ClickedEvent e);
    /// <summary>
    /// Each delegate takes sender plus the matching event object, and handlers answer by mutating
    /// that object rather than by returning a value. The multicaster reads the object back once the
    /// raise completes.
    /// </summary>
    public delegate void _ICRViewerEvents_CloseButtonClickedEventHandler(object sender, _ICRViewerEvents_CloseButtonClickedEvent e);
    public delegate void _ICRViewerEvents_DblClickedEventHandler(object sender, _ICRViewerEvents_DblClickedEvent e);
    public delegate void _ICRViewerEvents_DownloadFinishedEventHandler(object sender, _ICRViewerEvents_DownloadFinishedEvent e);
    public delegate void _ICRViewerEvents_DownloadStartedEventHandler(object sender, _ICRViewerEvents_DownloadStartedEvent e);
    public delegate void _ICRViewerEvents_DrillOnDetailEventHandler(object sender, _ICRViewerEvents_DrillOnDetailEvent e);
    public delegate void _ICRViewerEvents_DrillOnGraphEventHandler(object sender, _ICRViewerEvents_DrillOnGraphEvent e);
    public delegate void _ICRViewerEvents_DrillOnGroupEventHandler(object sender, _ICRViewerEvents_DrillOnGroupEvent e);
    public delegate void _ICRViewerEvents_DrillOnSubreportEventHandler(object sender, _ICRViewerEvents_DrillOnSubreportEvent e);
    public delegate void _ICRViewerEvents_ExportButtonClickedEventHandler(object sender, _ICRViewerEvents_ExportButtonClickedEvent e);
    public delegate void _ICRViewerEvents_FirstPageButtonClickedEventHandler(object sender, _ICRViewerEvents_FirstPageButtonClickedEvent e);
    public delegate void _ICRViewerEvents_GoToPageNClickedEventHandler(object sender, _ICRViewerEvents_GoToPageNClickedEvent e);
    public delegate void _ICRViewerEvents_GroupTreeButtonClickedEventHandler(object sender, _ICRViewerEvents_GroupTreeButtonClickedEvent e);
    public delegate void _ICRViewerEvents_LastPageButtonClickedEventHandler(object sender, _ICRViewerEvents_LastPageButtonClickedEvent e);
    public delegate void _ICRViewerEvents_NextPageButtonClickedEventHandler(object sender, _ICRViewerEvents_NextPageButtonClickedEvent e);
    public delegate void _ICRViewerEvents_OnReportSourceErrorEventHandler(object sender, _ICRViewerEvents_OnReportSourceErrorEvent e);
    public delegate void _ICRViewerEvents_PrevPageButtonClickedEventHandler(object sender, _ICRViewerEvents_PrevPageButtonClickedEvent e);
    public delegate void _ICRViewerEvents_PrintButtonClickedEventHandler(object sender, _ICRViewerEvents_PrintButtonClickedEvent e);
    public delegate void _ICRViewerEvents_RefreshButtonClickedEventHandler(object sender, _ICRViewerEvents_RefreshButtonClickedEvent e);
    public delegate void _ICRViewerEvents_SearchButtonClickedEventHandler(object sender, _ICRViewerEvents_SearchButtonClickedEvent e);
    public delegate void _ICRViewerEvents_SearchExpertButtonClickedEventHandler(object sender, _ICRViewerEvents_SearchExpertButtonClickedEvent e);
    public delegate void _ICRViewerEvents_SelectionFormulaBuiltEventHandler(object sender, _ICRViewerEvents_SelectionFormulaBuiltEvent e);
    public delegate void _ICRViewerEvents_SelectionFormulaButtonClickedEventHandler(object sender, _ICRViewerEvents_SelectionFormulaButtonClickedEvent e);
    public delegate void _ICRViewerEvents_ShowGroupEventHandler(object sender, _ICRViewerEvents_ShowGroupEvent e);
    public delegate void _ICRViewerEvents_StopButtonClickedEventHandler(object sender, _ICRViewerEvents_StopButtonClickedEvent e);
    public delegate void _ICRViewerEvents_ViewChangedEventHandler(object sender, _ICRViewerEvents_ViewChangedEvent e);
    public delegate void _ICRViewerEvents_ViewChangingEventHandler(object sender, _ICRViewerEvents_ViewChangingEvent e);
    public delegate void _ICRViewerEvents_ZoomLevelChangedEventHandler(object sender, _ICRViewerEvents_ZoomLevelChangedEvent e);

}
