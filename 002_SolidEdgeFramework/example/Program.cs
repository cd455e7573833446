// Subscribes a handler to an add-in's OnCommand event through the library's event provider, over the
// stand-in of Solid Edge's event source, has the source raise the event, and prints what the handler got.
using System;
using System.Reflection;
using System.Runtime.InteropServices;
using ConnectionPoints;
using SolidEdgeFramework;

internal static class Program
{
    private static void Main()
    {
        var source = new EventSource(typeof(ISEAddInEvents));

        // The runtime's part: create the provider that ISEAddInEvents_Event names, over the source.
        var attribute = typeof(ISEAddInEvents_Event).GetCustomAttribute<ComEventInterfaceAttribute>();
        var events = (ISEAddInEvents_Event)Activator.CreateInstance(attribute.EventProvider,
            BindingFlags.Instance | BindingFlags.Public | BindingFlags.NonPublic, null, new object[] { source }, null);

        events.add_OnCommand(commandId => Console.WriteLine("OnCommand handler received command " + commandId));
        source.Raise(typeof(ISEAddInEvents), "OnCommand", 7);
    }
}
