/*
 * Checks the event providers for ISEAddInEvents_Event and every other X_Event interface against
 * the EventSource stub. Each test builds a host that serves chosen connection points and creates
 * the provider over it by reflection through Provider. It then adds handlers through the add_
 * methods and raises events on the host, which calls every advised sink. Together the tests cover
 * argument and ref/out passing, two handlers on one event, removal, Dispose, a host lacking the
 * connection point, and each event reaching only its own handler.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Linq.Expressions;
using System.Reflection;
using System.Runtime.InteropServices;
using ConnectionPoints;
using SolidEdgeFramework;
using Xunit;

public class EventProviderTests
{
    /// <summary>
    /// The runtime's part: creates the provider that the X_Event interface's [ComEventInterface]
    /// names, over the host.
    /// </summary>
    private static object Provider(Type eventInterface, object host)
    {
        // When the attribute is missing this returns null, and the next line then throws.
        var attribute = eventInterface.GetCustomAttribute<ComEventInterfaceAttribute>();
        // NonPublic is included so a host-taking constructor is found even when it isn't public;
        // with no such constructor Activator throws and the test fails.
        return Activator.CreateInstance(attribute.EventProvider,
            BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, new[] { host }, null);
    }

    [Fact]
    public void RaisedEventReachesHandlerWithArgumentsAndRefValuesComeBack()
    {
        var host = new EventSource(typeof(ISEAddInEvents));
        var events = (ISEAddInEvents_Event)Provider(typeof(ISEAddInEvents_Event), host);
        var received = new List<object>();
        events.add_OnCommandUpdateUI((int a, ref int b, out string c, ref int d) =>
        {
            received.AddRange(new object[] { a, b, d });
            b = 20;
            c = "checked";
            d = 40;
        });

        var args = new object[] { 1, 2, "unset", 4 };
        host.Raise(typeof(ISEAddInEvents), "OnCommandUpdateUI", args);

        // c is an out parameter the handler never reads, so received holds only a, b and d.
        Assert.Equal(new object[] { 1, 2, 4 }, received);
        // MethodInfo.Invoke writes by-ref results back into args, so b goes from 2 to 20, c from
        // "unset" to "checked" and d from 4 to 40, while a stays 1.
        Assert.Equal(new object[] { 1, 20, "checked", 40 }, args);
    }

    [Fact]
    public void TwoHandlersBothRunAndRemovingOneLeavesTheOther()
    {
        var host = new EventSource(typeof(ISEAddInEvents));
        var events = (ISEAddInEvents_Event)Provider(typeof(ISEAddInEvents_Event), host);
        var received = new List<string>();
        ISEAddInEvents_OnCommandEventHandler second = id => received.Add("second " + id);
        events.add_OnCommand(id => received.Add("first " + id));
        events.add_OnCommand(second);

        host.Raise(typeof(ISEAddInEvents), "OnCommand", 1);
        events.remove_OnCommand(second);
        host.Raise(typeof(ISEAddInEvents), "OnCommand", 2);

        // Both handlers ran for 1 in the order they were added; for 2 only the first ran.
        Assert.Equal(new[] { "first 1", "second 1", "first 2" }, received);
    }

    [Fact]
    public void DisposeUnadvisesEverySink()
    {
        var host = new EventSource(typeof(ISEAddInEvents));
        var events = (ISEAddInEvents_Event)Provider(typeof(ISEAddInEvents_Event), host);
        var received = new List<string>();
        events.add_OnCommand(id => received.Add("OnCommand"));
        events.add_OnCommand(id => received.Add("OnCommand again"));
        events.add_OnCommandHelp((a, b, c) => received.Add("OnCommandHelp"));

        ((IDisposable)events).Dispose();
        // After Dispose the host has no sinks left, so Raise loops over nothing; any handler call
        // would have shown up in received.
        host.Raise(typeof(ISEAddInEvents), "OnCommand", 1);
        host.Raise(typeof(ISEAddInEvents), "OnCommandHelp", 1, 2, 3);

        Assert.Empty(received);
    }

    [Fact]
    public void FirstAddOnAHostWithoutTheConnectionPointThrowsAndALaterAddSucceeds()
    {
        var host = new EventSource();
        var events = (ISEAddInEvents_Event)Provider(typeof(ISEAddInEvents_Event), host);
        var received = new List<int>();

        // The stub's FindConnectionPoint throws COMException for an IID it doesn't serve. The
        // failed add must not leave its handler behind, or -5 would appear below.
        Assert.Throws<COMException>(() => events.add_OnCommand(id => received.Add(-id)));
        host.Serve(typeof(ISEAddInEvents));
        events.add_OnCommand(id => received.Add(id));
        host.Raise(typeof(ISEAddInEvents), "OnCommand", 5);

        Assert.Equal(new[] { 5 }, received);
    }

    /// <summary>
    /// Over every X_Event, each of which must carry [ComEventInterface]: one handler on each of its
    /// events, each noting the event's name; raising one event must reach its own handler only.
    /// </summary>
    [Fact]
    public void EveryEventOfEveryProviderReachesOnlyItsOwnHandler()
    {
        var eventInterfaces = typeof(ISEAddInEvents_Event).Assembly.GetTypes()
            .Where(t => t.IsInterface && t.Name.EndsWith("_Event"));
        foreach (Type eventInterface in eventInterfaces)
        {
            // An X_Event interface without the attribute makes this line throw and fails the test.
            Type source = eventInterface.GetCustomAttribute<ComEventInterfaceAttribute>().SourceInterface;
            var host = new EventSource(source);
            object events = Provider(eventInterface, host);
            var received = new List<string>();
            // For example, "add_OnCommand" gives "OnCommand" after dropping its four-character
            // prefix.
            var names = eventInterface.GetMethods().Where(m => m.Name.StartsWith("add_")).Select(m => m.Name.Substring(4)).ToList();
            foreach (string name in names)
            {
                MethodInfo add = eventInterface.GetMethod("add_" + name);
                Type handlerType = add.GetParameters()[0].ParameterType;
                MethodInfo invoke = handlerType.GetMethod("Invoke");
                // Builds a handler matching the delegate's exact signature at run time, since the
                // signatures differ from event to event.
                var parameters = invoke.GetParameters().Select(p => Expression.Parameter(p.ParameterType)).ToArray();
                var note = Expression.Call(Expression.Constant(received), "Add", null, Expression.Constant(source.Name + "." + name));
                // Default(void) gives an empty expression, and for other return types it gives
                // their default, so the lambda's type checks.
                var body = Expression.Block(note, Expression.Default(invoke.ReturnType));
                add.Invoke(events, new object[] { Expression.Lambda(handlerType, body, parameters).Compile() });
            }

            foreach (string name in names)
            {
                received.Clear();
                // A ref parameter's type is unwrapped to its element type. Value types then get
                // their default instance and reference types get null.
                var args = source.GetMethod(name).GetParameters().Select(p => p.ParameterType.GetElementType() ?? p.ParameterType)
                    .Select(t => t.IsValueType ? Activator.CreateInstance(t) : null).ToArray();
                host.Raise(source, name, args);
                // Exactly one entry, such as "ISEAddInEvents.OnCommand", proves that no other
                // handler fired.
                Assert.Equal(new[] { source.Name + "." + name }, received);
            }
        }
    }
}
