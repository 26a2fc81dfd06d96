/*
 * Declares two enums and a set of interfaces for a dashboard data service, with no
 * implementations. The interfaces are built by composition: IDashboardFactory joins three factory
 * roles, IDataEventsProvider joins the two events-provider roles, and IDashboardDataServer extends
 * IDataServer. IDataServer pairs MarkDataSourcesForReload, which returns keys with a long marker,
 * with AcquireDataSource, which takes a key and a long timeMarker. Customization hooks mostly
 * return void and report results through the event-args objects passed to them.
 */
namespace DevExpress.DashboardCommon.Native {
	/// <summary>
	/// The enum has two members, and DataSet has value 0, so it is the value of any unset field of
	/// this type.
	/// </summary>
	public enum UnderlyingDataFormat {
		DataSet,
		ListAndSchema
	}

	/// <summary>
	/// The enum has no Flags attribute, so combined modes such as Axis1AndAxis2 and Axis2AndAxis1
	/// are distinct members, not bitwise unions. Specific is the zero default.
	/// </summary>
	public enum WindowDefinitionMode {
		Specific,
		Axis1,
		Axis2,
		Axis1AndAxis2,
		Axis2AndAxis1,
		GroupsInAxis1,
		GroupsInAxis2,
		GroupsInAxis1AndAxis2,
		GroupsInAxis2AndAxis1
	}
}
namespace DevExpress.DashboardCommon.Native.DashboardRestfulService {
	using System;
	using System.Collections;
	using System.Collections.Generic;
	using System.Xml.Linq;
	using DevExpress.Printing.Core.Native;

	/// <summary>
	/// It declares the same two properties as IFillDataSourceEventsProvider but does not inherit
	/// it, so an implementer cannot be passed where that interface is required.
	/// </summary>
	public interface ICacheableProvider {
		IServiceDataConnectionParametersProvider DataConnectionParametersProvider { get; }
		IObjectDataSourceCustomFillService CustomObjectDataSourceFillService { get; }
	}

	public interface IColorRepositoryFactory {
		ColorRepository CreateColorRepository(string dashboardId);
	}

	public interface IColoringServer {
		/// <summary>
		/// Every collaborator, including the color repository factory and the palette, arrives as a
		/// parameter on each call rather than through properties.
		/// </summary>
		ColorRepository GetGlobalColoringRepository(string dashboardId, IDataSourceModelsProvider dataSourceModelsProvider, IDataSessionProvider dataSessionProvider, IDashboardItemFactory dashboardItemFactory, IColorRepositoryFactory colorRepositoryFactory, DashboardPalette palette);
	}

	public interface ICustomPaletteProvider {
		/// <summary>
		/// The method returns void, so any palette it supplies must come back through eventArgs.
		/// </summary>
		void RequestCustomPalette(string dashboardId, CustomPaletteEventArgs eventArgs);
	}

	public interface ICustomizeItemDataCalculationService {
		bool GetCalculateAllTotals(string dashboardId, string itemId);
		/// <summary>
		/// The caller passes its own verdict in valid, and the returned bool may replace it.
		/// </summary>
		bool ValidateUnderlyingDataColumns(string dashboardId, string itemId, string[] requested, bool valid);
		bool AllowUnlistedColumnsInItemData();
	}

	public interface IDashboardCustomizationProvider {
		void SetDashboardCustomizationService(IDashboardCustomizationService dataSourceCustomizationService);
	}

	public interface IDashboardCustomizationService {
		void CustomizeDataSourceOnDataRequest(CustomizeDataSourceEventArgs args);
		void CustomizeFieldList(CustomizeFieldListEventArgs fieldListEventArgs);
		void CustomizeDashboardItemOnDataRequest(CustomizeDashboardItemEventArgs args);
	}

	public interface IDashboardDataServer : IDataServer, IDisposable {
		IDashboardFactory GetDashboardFactory();
		void RefreshDataSource(string dataSourceName, Dictionary<string, List<string>> schema);
		void ReloadDataSource(string dataSourceName, string[] queries, List<DevExpress.Data.IParameter> parameters, IDataEventsProvider dataEventsProvider);
		void ApplyExternalSchema(string itemName, IList untypedColumnNames);
	}

	/// <summary>
	/// One object implementing this interface serves data-source XML, dashboard items and color
	/// repositories, and also creates titles, parameters and cloned layouts.
	/// </summary>
	public interface IDashboardFactory : IDataSourceFactory, IDashboardItemFactory, IColorRepositoryFactory {
		DashboardTitle CreateTitle(string dashboardId);
		DashboardParameterCollection GetParameters();
		DashboardLayoutGroup CloneLayout(IEnumerable<DashboardItem> dashboardItems);
	}

	public interface IDashboardItemFactory {
		DashboardItem CreateDashboardItem(string dashboardId, string dashboardItemId);
		IEnumerable<DashboardItem> CreateDashboardItems(string dashboardId);
		IEnumerable<string> CollectColumns(string dashboardId, string dataSourceId, string queryName, IEnumerable<DevExpress.Data.IParameter> parameters);
	}

	/// <summary>
	/// An implementer satisfies IFillDataSourceEventsProvider itself and exposes
	/// LifeCycleConfigurator. It can therefore supply both event-related arguments of
	/// IDataServer.AcquireDataSource.
	/// </summary>
	public interface IDataEventsProvider : IFillDataSourceEventsProvider, IDataSourceKeyEventsProvider {
		IDataSourceLifeCycleConfigurator LifeCycleConfigurator { get; }
		DevExpress.Data.Utils.IConnectionStringsService AppConfigPatcherService { get; }
		DevExpress.Data.Utils.IDataDirectoryPatchingService DataDirectoryPatchingService { get; }
		IDashboardExcelCustomizationService ExcelCustomizationService { get; }
		IDashboardExtractCustomizationService ExtractCustomizationService { get; }
		IErrorHandler ErrorHandler { get; }
		DevExpress.DataAccess.Wizard.Services.IWaitFormActivator WaitFormActivator { get; }
	}

	public interface IDataServer : IDisposable {
		/// <summary>
		/// The tuple pairs the keys matched by predicate with a long marker of the kind
		/// AcquireDataSource accepts as timeMarker.
		/// </summary>
		Tuple<DataSourceKey[], long> MarkDataSourcesForReload(Func<DataSourceKey, bool> predicate);
		AcquireDataSourceResult AcquireDataSource(DataSourceKey key, long timeMarker, IFillDataSourceEventsProvider eventProvider, IDataSourceLifeCycleConfigurator lifeCycleConfigurator);
	}

	public interface IDataService {
		DashboardPaneContentEx GetItemData(XDocument dashboard, string dashboardId, string itemId, StateModel stateModel);
	}

	public interface IDataServiceConfigurator {
		ICustomPaletteProvider CustomPaletteProvider { get; }
		ICustomizeItemDataCalculationService CustomizeItemDataCalculationService { get; }
		IExportDocumentCustomizationService ExportDocumentCustomizationService { get; }
		IDashboardCustomizationService DashboardCustomizationService { get; }
	}

	public interface IDataSessionConsumer {
		string GetDataSessionId();
	}

	/// <summary>
	/// Acquire returns an IHolder around the data source rather than the data source itself.
	/// </summary>
	public interface IDataSourceBroker : IDisposable {
		IHolder<IDashboardDataSource> Acquire(IFillDataSourceEventsProvider fillEvents);
	}

	public interface IDataSourceFactory {
		XElement GetDataSourceXml(string dashboardId, string dataSourceId);
		ICalculatedFieldsExpressionsProvider CreateCalculatedFieldsProvider(string dashboardId, string dataSourceId);
	}

	public interface IDataSourceKey {
		string DashboardId { get; }
		string DataSourceId { get; }
		XElement DataSourceXml { get; }
		string QueryName { get; }
		IEnumerable<DevExpress.Data.IParameter> Parameters { get; }
		IEnumerable<string> Columns { get; }
	}

	public interface IDataSourceKeyEventsProvider {
		IServiceCustomParametersProvider CustomParametersProvider { get; }
		IDataSessionConsumer DataSessionConsumer { get; }
	}

	public interface IDataSourceLifeCycleConfigurator {
		TimeSpan GetRefreshTimeout(string dashboardId, string dataSourceId, string queryName, TimeSpan defaultRefreshTimeout);
	}

	public interface IExportDocumentCustomizationService {
		void OnCustomExport(string dashboardId, CustomExportEventArgs args);
		void OnCustomizeExportDocument(string dashboardId, CustomizeExportDocumentEventArgs args);
		void OnBeforeExportDocument(string dashboardId, BeforeExportDocumentEventArgs args);
	}

	public interface IFillDataSourceEventsProvider {
		IServiceDataConnectionParametersProvider DataConnectionParametersProvider { get; }
		IObjectDataSourceCustomFillService CustomObjectDataSourceFillService { get; }
		DevExpress.DataAccess.Sql.IDBSchemaProviderEx DbSchemaProviderEx { get; }
	}

	/// <summary>
	/// The interface has no access modifier, so it is internal to its assembly. Get takes a factory
	/// delegate alongside the key, so the repository itself can create the item.
	/// </summary>
	interface IRepository<TKey, TItem> : IDisposable {
		IHolder<TItem> Get(TKey key, Func<TItem> itemFactory);
		void MarkAsOutdated(TKey key);
	}

	public interface IServiceCustomParametersProvider {
		/// <summary>
		/// The method returns a List, so callers should use the returned list rather than assume
		/// the one they passed in was changed in place.
		/// </summary>
		List<DevExpress.Data.IParameter> CustomizeParameters(string dashboardId, List<DevExpress.Data.IParameter> parameters);
	}
}
