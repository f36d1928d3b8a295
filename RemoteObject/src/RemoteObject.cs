using System;
using System.Runtime.Remoting;
using System.Threading;

namespace RemoteObject
{
	[Serializable]
	public class RemoteObject : MarshalByRefObject, EventHelper.IRemoteObject
	{
	
		private EventHelper.EventHelper.MyHandler Handlers;
	
		public RemoteObject () : base()
		{
		}

		// Returning null gives an infinite lease, so the registered handlers stay while the server runs.
		public override object InitializeLifetimeService ()
		{
			return null;
		}

		// Serves this class as the configuration file names it, until the process is stopped.
		public static void Main ()
		{
			RemotingConfiguration.Configure (AppDomain.CurrentDomain.SetupInformation.ConfigurationFile);
			Thread.Sleep (Timeout.Infinite);
		}
	
	
		public void RegisterHandler(EventHelper.EventHelper.MyHandler _Handler)
	{
		// Combine accepts a null field, so the first registration simply stores the handler.
		Handlers = (EventHelper.EventHelper.MyHandler) System.Delegate.Combine (Handlers, _Handler);
		}
	
		public void RaiseAlert ()
		{
			if (this.Handlers == null)
				return;
			// Each handler is invoked separately so an exception from one does not prevent the
			// later handlers in the invocation list from being called.
			foreach (EventHelper.EventHelper.MyHandler individualHandler in this.Handlers.GetInvocationList()) {
				try {
					individualHandler.Invoke ();
				} catch (Exception ex) {
					// A handler that fails, such as one whose client has gone away, is reported and dropped.
					Console.Error.WriteLine (ex.Message);
					Handlers = (EventHelper.EventHelper.MyHandler) System.Delegate.Remove (Handlers, individualHandler);
				}
			}
		}
	}
	
}
