/*
 * Registers the Modbus application's services with a Ninject kernel: message adapters, document
 * factories, validation and session services, controllers, the target parser, view model
 * factories, storages and repositories. Every binding uses singleton scope, so the kernel builds
 * each service once, on the first request, and returns that same instance afterwards. Controllers
 * and repositories are built by hand in ToMethod lambdas that fetch their dependencies from the
 * kernel. Each repository also receives a JSON converter, created inline with the shared
 * ITargetRepository and the Type of its matching controller. Ninject resolves lazily, so the order
 * of the Bind calls in Load does not matter as long as every requested service is bound when it is
 * first needed.
 */
using Modbus.Application.Controllers;
using Modbus.Application.Controllers.Base;
using Modbus.Application.Services;
using Modbus.Application.Services.Interfaces;
using Modbus.DAL.Contracts;
using Modbus.DAL.Repositories;
using Modbus.DAL.Serialization.Converters;
using Modbus.DAL.Serialization.Converters.Base;
using Modbus.DAL.Storage;
using Modbus.Infrastructure.DocumentFactory;
using Modbus.Infrastructure.Messaging;
using Modbus.Infrastructure.Presentation.Factories;
using Modbus.Infrastructure.Presentation.Factories.Interfaces;
using Ninject;
using Ninject.Modules;
using TargetParser;

namespace Modbus;

/// <summary>
/// Ninject module. Loading it into a kernel runs Load, which adds all of these bindings.
/// </summary>
internal class InjectModule : NinjectModule
{
    /// <summary>
    /// Only records bindings; no instance is created here. Each ToMethod lambda runs on the first
    /// request for its service, after the whole module has loaded.
    /// </summary>
    public override void Load()
    {
        //Message adapters
        Bind<ModbusSlaveMessageAdapter>().ToSelf().InSingletonScope();
        // Bound ToSelf, so callers ask for the concrete adapter class and the kernel builds it
        // through its own constructor, injecting its parameters from these same bindings.
        Bind<ModbusMasterTcpMessageAdapter>().ToSelf().InSingletonScope();
        Bind<ModbusMasterSerialMessageAdapter>().ToSelf().InSingletonScope();
        Bind<TcpServerMessageAdapter>().ToSelf().InSingletonScope();
        Bind<UartMessageAdapter>().ToSelf().InSingletonScope();
        Bind<TcpSlaveDeviceMessageAdapter>().ToSelf().InSingletonScope();
        Bind<SerialSlaveDeviceMessageAdapter>().ToSelf().InSingletonScope();
        Bind<UartDeviceMessageAdapter>().ToSelf().InSingletonScope();
        //Document factories
        Bind<ModbusSlaveDocumentFactory>().ToSelf().InSingletonScope();
        // Like the adapters, the document factories are bound only to their own class, so no
        // interface lookup will return them.
        Bind<ModbusMasterTcpDocumentFactory>().ToSelf().InSingletonScope();
        Bind<ModbusMasterSerialDocumentFactory>().ToSelf().InSingletonScope();
        Bind<TcpServerDocumentFactory>().ToSelf().InSingletonScope();
        Bind<UartDocumentFactory>().ToSelf().InSingletonScope();
        Bind<TcpSlaveDeviceDocumentFactory>().ToSelf().InSingletonScope();
        Bind<SerialSlaveDeviceDocumentFactory>().ToSelf().InSingletonScope();
        Bind<UartDeviceDocumentFactory>().ToSelf().InSingletonScope();
        //Services
        Bind<IValidationService>().To<ValidationService>().InSingletonScope();
        Bind<ISessionStorageService>().To<SessionStorageService>().InSingletonScope();
        //Controllers
        Bind<TcpServerController, IDomainController>().ToMethod(ctx => new TcpServerController(
            ctx.Kernel.Get<TcpServerRepository>(),
            ctx.Kernel.Get<ITargetRepository>(),
            ctx.Kernel.Get<ITargetParser>(),
            ctx.Kernel.Get<IValidationService>(),
            ctx.Kernel.Get<ITargetValidationService>())).InSingletonScope();
        // Binding two service types gives one singleton. It is returned both for a request for
        // UartController and as one of the IDomainController instances. The repository argument is
        // fetched by its concrete type, which the matching Bind<UartRepository, IRepository> below
        // supplies as the same singleton.
        Bind<UartController, IDomainController>().ToMethod(ctx => new UartController(
            ctx.Kernel.Get<UartRepository>(),
            ctx.Kernel.Get<ITargetRepository>(),
            ctx.Kernel.Get<ITargetParser>(),
            ctx.Kernel.Get<IValidationService>(),
            ctx.Kernel.Get<ITargetValidationService>())).InSingletonScope();
        // The ModbusSlave, TcpSlaveDevice and SerialSlaveDevice controllers take an
        // ILsGatewayQueue as a sixth argument. The other five controllers take five arguments.
        Bind<ModbusSlaveController, IDomainController>().ToMethod(ctx => new ModbusSlaveController(
            ctx.Kernel.Get<ModbusSlaveRepository>(),
            ctx.Kernel.Get<ITargetRepository>(),
            ctx.Kernel.Get<ITargetParser>(),
            ctx.Kernel.Get<IValidationService>(),
            ctx.Kernel.Get<ITargetValidationService>(),
            ctx.Kernel.Get<ILsGatewayQueue>())).InSingletonScope();
        Bind<ModbusMasterTcpController, IDomainController>().ToMethod(ctx => new ModbusMasterTcpController(
            ctx.Kernel.Get<ModbusMasterTcpRepository>(),
            ctx.Kernel.Get<ITargetRepository>(),
            ctx.Kernel.Get<ITargetParser>(),
            ctx.Kernel.Get<IValidationService>(),
            ctx.Kernel.Get<ITargetValidationService>())).InSingletonScope();
        Bind<ModbusMasterSerialController, IDomainController>().ToMethod(ctx => new ModbusMasterSerialController(
            ctx.Kernel.Get<ModbusMasterSerialRepository>(),
            ctx.Kernel.Get<ITargetRepository>(),
            ctx.Kernel.Get<ITargetParser>(),
            ctx.Kernel.Get<IValidationService>(),
            ctx.Kernel.Get<ITargetValidationService>())).InSingletonScope();
        Bind<TcpSlaveDeviceController, IDomainController>().ToMethod(ctx => new TcpSlaveDeviceController(
            ctx.Kernel.Get<TcpSlaveDeviceRepository>(),
            ctx.Kernel.Get<ITargetRepository>(),
            ctx.Kernel.Get<ITargetParser>(),
            ctx.Kernel.Get<IValidationService>(),
            ctx.Kernel.Get<ITargetValidationService>(),
            ctx.Kernel.Get<ILsGatewayQueue>())).InSingletonScope();
        Bind<SerialSlaveDeviceController, IDomainController>().ToMethod(ctx => new SerialSlaveDeviceController(
            ctx.Kernel.Get<SerialSlaveDeviceRepository>(),
            ctx.Kernel.Get<ITargetRepository>(),
            ctx.Kernel.Get<ITargetParser>(),
            ctx.Kernel.Get<IValidationService>(),
            ctx.Kernel.Get<ITargetValidationService>(),
            ctx.Kernel.Get<ILsGatewayQueue>())).InSingletonScope();
        Bind<UartDeviceController, IDomainController>().ToMethod(ctx => new UartDeviceController(
            ctx.Kernel.Get<UartDeviceRepository>(),
            ctx.Kernel.Get<ITargetRepository>(),
            ctx.Kernel.Get<ITargetParser>(),
            ctx.Kernel.Get<IValidationService>(),
            ctx.Kernel.Get<ITargetValidationService>())).InSingletonScope();
        // The controller lambdas above already request ITargetParser and ITargetValidationService.
        // That works because those lambdas run only when a controller is first resolved, by which
        // point these bindings exist.
        Bind<ITargetParser>().To<Parser>().InSingletonScope();
        Bind<ITargetValidationService>().To<TargetValidationService>().InSingletonScope();
        //View model factories
        Bind<ModbusMasterTcpViewModelFactory>().ToSelf().InSingletonScope();
        // Requested by exact factory class. Each is created once per kernel and shared by every
        // consumer.
        Bind<ModbusMasterSerialViewModelFactory>().ToSelf().InSingletonScope();
        Bind<SerialSlaveDeviceViewModelFactory>().ToSelf().InSingletonScope();
        Bind<TcpSlaveDeviceViewModelFactory>().ToSelf().InSingletonScope();
        Bind<UartDeviceViewModelFactory>().ToSelf().InSingletonScope();
        Bind<ModbusSlaveViewModelFactory>().ToSelf().InSingletonScope();
        Bind<TcpServerViewModelFactory>().ToSelf().InSingletonScope();
        Bind<UartViewModelFactory>().ToSelf().InSingletonScope();
        //View model columns factory
        Bind<ITreeDataGridColumnFactory>().To<TreeDataGridColumnFactory>().InSingletonScope();
        //Storages
        Bind<IMemoryStorage>().To<MemoryStorage>().InSingletonScope();
        // Every repository below is given these same two storage instances, along with the single
        // ITargetRepository.
        Bind<IFileStorage>().To<FileStorage>().InSingletonScope();
        //Repositories
        Bind<ITargetRepository>().To<TargetRepository>().InSingletonScope();
        // The converter is created with new instead of through the kernel, so each repository owns
        // a private converter. It receives typeof(TcpServerController), a Type and not an
        // instance. Building a repository therefore never asks the kernel for a controller, and
        // the controller-to-repository dependency cannot turn into a resolution cycle.
        Bind<TcpServerRepository, IRepository>().ToMethod(ctx =>
            new TcpServerRepository(
                ctx.Kernel.Get<IMemoryStorage>(),
                ctx.Kernel.Get<IFileStorage>(),
                ctx.Kernel.Get<ITargetRepository>(), new TcpServerJsonConverter(
                    ctx.Kernel.Get<ITargetRepository>(), typeof(TcpServerController)))).InSingletonScope();
        Bind<UartRepository, IRepository>().ToMethod(ctx =>
            new UartRepository(
                ctx.Kernel.Get<IMemoryStorage>(),
                ctx.Kernel.Get<IFileStorage>(),
                ctx.Kernel.Get<ITargetRepository>(), new UartJsonConverter(
                    ctx.Kernel.Get<ITargetRepository>(), typeof(UartController)))).InSingletonScope();
        // Each repository binding pairs a repository with a converter of the same kind and with
        // its matching controller's Type. Adding a device kind means adding a controller binding,
        // a repository binding and a converter kept in step like these.
        Bind<ModbusSlaveRepository, IRepository>().ToMethod(ctx =>
            new ModbusSlaveRepository(
                ctx.Kernel.Get<IMemoryStorage>(),
                ctx.Kernel.Get<IFileStorage>(),
                ctx.Kernel.Get<ITargetRepository>(),
                new ModbusSlaveJsonConverter(ctx.Kernel.Get<ITargetRepository>(), typeof(ModbusSlaveController)))).InSingletonScope();
        Bind<ModbusMasterTcpRepository, IRepository>().ToMethod(ctx =>
            new ModbusMasterTcpRepository(
                ctx.Kernel.Get<IMemoryStorage>(),
                ctx.Kernel.Get<IFileStorage>(),
                ctx.Kernel.Get<ITargetRepository>(),
                new ModbusMasterTcpJsonConverter(ctx.Kernel.Get<ITargetRepository>(), typeof(ModbusMasterTcpController)))).InSingletonScope();
        // Bound under both its concrete type and IRepository as one binding. Resolving all
        // IRepository services therefore yields the same instance that
        // ModbusMasterSerialController received.
        Bind<ModbusMasterSerialRepository, IRepository>().ToMethod(ctx =>
            new ModbusMasterSerialRepository(
                ctx.Kernel.Get<IMemoryStorage>(),
                ctx.Kernel.Get<IFileStorage>(),
                ctx.Kernel.Get<ITargetRepository>(),
                new ModbusMasterSerialJsonConverter(ctx.Kernel.Get<ITargetRepository>(), typeof(ModbusMasterSerialController))))
            .InSingletonScope();
        Bind<TcpSlaveDeviceRepository, IRepository>().ToMethod(ctx =>
            new TcpSlaveDeviceRepository(
                ctx.Kernel.Get<IMemoryStorage>(),
                ctx.Kernel.Get<IFileStorage>(),
                ctx.Kernel.Get<ITargetRepository>(),
                new TcpSlaveDeviceJsonConverter(ctx.Kernel.Get<ITargetRepository>(), typeof(TcpSlaveDeviceController)))).InSingletonScope();
        Bind<SerialSlaveDeviceRepository, IRepository>().ToMethod(ctx =>
                new SerialSlaveDeviceRepository(
                    ctx.Kernel.Get<IMemoryStorage>(),
                    ctx.Kernel.Get<IFileStorage>(),
                    ctx.Kernel.Get<ITargetRepository>(),
                    new SerialSlaveDeviceJsonConverter(ctx.Kernel.Get<ITargetRepository>(), typeof(SerialSlaveDeviceController))))
            .InSingletonScope();
        // Last of the eight repository bindings. UartDeviceController gets this same singleton,
        // because its lambda calls Get<UartDeviceRepository>.
        Bind<UartDeviceRepository, IRepository>().ToMethod(ctx =>
            new UartDeviceRepository(
                ctx.Kernel.Get<IMemoryStorage>(),
                ctx.Kernel.Get<IFileStorage>(),
                ctx.Kernel.Get<ITargetRepository>(),
                new UartDeviceJsonConverter(ctx.Kernel.Get<ITargetRepository>(), typeof(UartDeviceController)))).InSingletonScope();
    }
}
