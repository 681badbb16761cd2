/*
 * Tests the ActiveX wrapper's property errors and how the event provider tears down connections.
 * The provider is built by reflection over a fake container that records each cookie passed to
 * Unadvise, so a test can check exactly which connections disposal releases.
 */
using System;
using System.Collections;
using System.Reflection;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using AxProgressBarControl;
using Xunit;

public class ProgressBarTests
{
    [Fact]
    public void PropertiesThrowNamingThemselvesBeforeTheControlIsAttached()
    {
        // A wrapper that has only been constructed has no live control behind it, so reading or
        // writing a property throws, and the message must name that property.
        var bar = new AxProgressBar();
        var get = Assert.Throws<AxHost.InvalidActiveXStateException>(() => bar.Value);
        Assert.Contains("Value", get.ToString());
        var set = Assert.Throws<AxHost.InvalidActiveXStateException>(() => bar.DrugaGranica = 10);
        Assert.Contains("DrugaGranica", set.ToString());
    }

    /// <summary>
    /// FindConnectionPoint hands back this same object, so the provider's connection point is the
    /// fake itself; every member except Unadvise and FindConnectionPoint throws.
    /// </summary>
    class ConnectionPoint : IConnectionPoint, IConnectionPointContainer
    {
        public ArrayList Unadvised = new ArrayList();
        public void Unadvise(int cookie) { Unadvised.Add(cookie); }
        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP) { ppCP = this; }
        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum) { throw new NotImplementedException(); }
        public void GetConnectionInterface(out Guid pIID) { throw new NotImplementedException(); }
        public void GetConnectionPointContainer(out IConnectionPointContainer ppCPC) { throw new NotImplementedException(); }
        public void Advise(object pUnkSink, out int pdwCookie) { throw new NotImplementedException(); }
        public void EnumConnections(out IEnumConnections ppEnum) { throw new NotImplementedException(); }
    }

    /// <summary>
    /// The provider type is looked up by name and built through its public constructor that takes
    /// the container.
    /// </summary>
    static object Provider(ConnectionPoint container)
    {
        var type = typeof(ProgressBarControl.__ProgressBar).Assembly.GetType("ProgressBarControl.__ProgressBar_EventProvider");
        return Activator.CreateInstance(type, BindingFlags.Public | BindingFlags.Instance, null, new object[] { container }, null);
    }

    [Fact]
    public void DisposeWithoutAConnectionDoesNothing()
    {
        var container = new ConnectionPoint();
        ((IDisposable)Provider(container)).Dispose();
        // Init was never called, so there is nothing to unadvise.
        Assert.Empty(container.Unadvised);
    }

    [Fact]
    public void DisposeUnadvisesEverySinkHelper()
    {
        var container = new ConnectionPoint();
        var provider = Provider(container);
        var flags = BindingFlags.NonPublic | BindingFlags.Instance;
        // Sinks are added straight to the list because going through Advise would hit the fake's
        // throwing member.
        provider.GetType().GetMethod("Init", flags).Invoke(provider, null);
        var sinks = (ArrayList)provider.GetType().GetField("m_aEventSinkHelpers", flags).GetValue(provider);
        foreach (var cookie in new[] { 3, 7 })
        {
            // Passing true lets Activator use a non-public constructor.
            var sink = (ProgressBarControl.__ProgressBar_SinkHelper)Activator.CreateInstance(typeof(ProgressBarControl.__ProgressBar_SinkHelper), true);
            sink.m_dwCookie = cookie;
            sinks.Add(sink);
        }
        ((IDisposable)provider).Dispose();
        // Cookies must be unadvised in list order, first 3 and then 7.
        Assert.Equal(new object[] { 3, 7 }, container.Unadvised.ToArray());
    }
}
