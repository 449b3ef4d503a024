/*
 * Wires the plugin's services together with a Ninject kernel. Host-supplied services are bound as
 * constants, and eight message adapters and eight document factories are resolved from the kernel
 * into lists. A view locator is also set up that turns presenter type names into view type names.
 * The host reads the lists through the overrides.
 */
using System.Collections.Generic;
using Avalonia.Controls.Templates;
using EditorModule.MessageSystem;
using LanguageServerGateway.Contract;
using Modbus.Application.Services;
using Modbus.Application.Services.Interfaces;
using Modbus.Infrastructure;
using Modbus.Infrastructure.DocumentFactory;
using Modbus.Infrastructure.Messaging;
using Ninject;

namespace Modbus;

public class CompositionRoot : PluginCompositionRoot
{
    private readonly IList<MessageConsumer> _adapters;
    private readonly IList<IDocumentFactoryV2> _documents;

    /// <summary>
    /// Everything is built eagerly here. The bindings must precede the Get calls so the adapters
    /// and factories can receive these services.
    /// </summary>
    public CompositionRoot(IErrorChannel errorChannel, IEventHandler eventHandler, ILanguageServerGateway languageServer)
    {
        _adapters = new List<MessageConsumer>();
        _documents = new List<IDocumentFactoryV2>();

        var kernel = new StandardKernel(new InjectModule());

        kernel.Bind<IErrorChannel>()
            .ToConstant(errorChannel)
            .InSingletonScope();

        kernel.Bind<IEventHandler>()
            .ToConstant(eventHandler)
            .InSingletonScope();

        kernel.Bind<ILanguageServerGateway>()
            .ToConstant(languageServer)
            .InSingletonScope();

        // The queue wraps the same languageServer instance bound above, and one queue is shared as
        // a singleton.
        kernel.Bind<ILsGatewayQueue>()
            .ToConstant(new LsGatewayQueue(languageServer))
            .InSingletonScope();

        _adapters.Add(kernel.Get<ModbusSlaveMessageAdapter>());
        _adapters.Add(kernel.Get<TcpServerMessageAdapter>());
        _adapters.Add(kernel.Get<UartMessageAdapter>());
        _adapters.Add(kernel.Get<ModbusMasterTcpMessageAdapter>());
        _adapters.Add(kernel.Get<ModbusMasterSerialMessageAdapter>());
        _adapters.Add(kernel.Get<TcpSlaveDeviceMessageAdapter>());
        _adapters.Add(kernel.Get<SerialSlaveDeviceMessageAdapter>());
        _adapters.Add(kernel.Get<UartDeviceMessageAdapter>());

        // The factories follow the same order as the adapters above.
        _documents.Add(kernel.Get<ModbusSlaveDocumentFactory>());
        _documents.Add(kernel.Get<TcpServerDocumentFactory>());
        _documents.Add(kernel.Get<UartDocumentFactory>());
        _documents.Add(kernel.Get<ModbusMasterTcpDocumentFactory>());
        _documents.Add(kernel.Get<ModbusMasterSerialDocumentFactory>());
        _documents.Add(kernel.Get<TcpSlaveDeviceDocumentFactory>());
        _documents.Add(kernel.Get<SerialSlaveDeviceDocumentFactory>());
        _documents.Add(kernel.Get<UartDeviceDocumentFactory>());

        // Example: "Modbus.Infrastructure.X.FooPresenter" becomes
        // "Modbus.Infrastructure.X.FooView". Replace changes every occurrence of "Presenter", and
        // the RegisterTreeNode check runs first, so those names give null even inside that
        // namespace.
        ViewLocator = new CachedViewLocator(dataContextTypeName =>
        {
            if (dataContextTypeName.Contains("RegisterTreeNode")) return null;
            if (dataContextTypeName.Contains("Modbus.Infrastructure")) return dataContextTypeName.Replace("Presenter", "View");
            return null;
        });
    }

    #region implemented abstract members of PluginCompositionRoot

    /// <summary>
    /// Returns the stored list itself each time, not a copy.
    /// </summary>
    public override IEnumerable<IMessageConsumer> GetMessageConsumersV2()
    {
        return _adapters;
    }

    public override IEnumerable<IDocumentFactoryV2> GetDocumentFactoryV2()
    {
        return _documents;
    }
    #endregion

    /// <summary>
    /// Assigned only in the constructor.
    /// </summary>
    public override IDataTemplate ViewLocator { get; }
}
