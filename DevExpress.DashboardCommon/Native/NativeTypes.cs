// The types that Native/NativeInterfaces.cs names in its signatures. They belong to the dashboard
// engine and its data layer, which are not here; they only need to exist so that a host can
// implement the interfaces, and they hold nothing.
namespace DevExpress.Data {
	public interface IParameter { }
}
namespace DevExpress.Data.Utils {
	public interface IConnectionStringsService { }
	public interface IDataDirectoryPatchingService { }
}
namespace DevExpress.DataAccess.Sql {
	public interface IDBSchemaProviderEx { }
}
namespace DevExpress.DataAccess.Wizard.Services {
	public interface IWaitFormActivator { }
}
namespace DevExpress.DashboardCommon {
	using System;

	public class DashboardItem { }
	public class DashboardTitle { }
	public class DashboardParameterCollection { }
	public class DashboardLayoutGroup { }
	public class DashboardPalette { }
	public class ColorRepository { }
	public interface IDashboardDataSource { }
	public class CustomPaletteEventArgs : EventArgs { }
	public class CustomizeDataSourceEventArgs : EventArgs { }
	public class CustomizeFieldListEventArgs : EventArgs { }
	public class CustomizeDashboardItemEventArgs : EventArgs { }
	public class CustomExportEventArgs : EventArgs { }
	public class CustomizeExportDocumentEventArgs : EventArgs { }
	public class BeforeExportDocumentEventArgs : EventArgs { }
}
namespace DevExpress.DashboardCommon.Native {
	public interface IHolder<T> { }
	public interface IDataSourceModelsProvider { }
	public interface IDataSessionProvider { }
	public interface ICalculatedFieldsExpressionsProvider { }
	public interface IErrorHandler { }
	public class StateModel { }
	public class DashboardPaneContentEx { }
}
namespace DevExpress.DashboardCommon.Native.DashboardRestfulService {
	public interface IServiceDataConnectionParametersProvider { }
	public interface IObjectDataSourceCustomFillService { }
	public interface IDashboardExcelCustomizationService { }
	public interface IDashboardExtractCustomizationService { }
	public class DataSourceKey { }
	public class AcquireDataSourceResult { }
}

// Namespaces that the files open with using directives but take nothing from.
namespace DevExpress.Utils { }
namespace DevExpress.DashboardCommon.DataProxy { }
namespace DevExpress.DashboardCommon.ViewModel { }
namespace DevExpress.DashboardCommon.Printing { }
namespace DevExpress.Dashboard.Printing { }
namespace DevExpress.Printing.Core.Native { }
