/*
 * Receives short text messages over TCP and reports them through the Notifications event.
 * StartListening opens a TcpListener on every local address for the given port, then queues
 * ServerListening on the thread pool. That loop raises Listening, then one Received per connection
 * carrying the ASCII text of a single read, and finally NotListening. Apart from the constructor,
 * only the worker writes mListening: it sets it true on entry and false when an exception ends an
 * accept or read. StopListening only stops the TcpListener, which breaks the blocked accept and so
 * ends the loop. Handlers run on the pool thread.
 */
#pragma warning disable CS0402, CS0162, CS0219, CS1966, CS0067, CS0109, CS1685, CS0436


namespace ListenerTalker
{
	public class Listener
	{
		/// <summary>
		/// The second handler argument is null for Listening and NotListening, the received text
		/// for Received, and an error message for ErrorNotify.
		/// </summary>
		public enum Notification
		{
			NotListening = 0,
			Listening,
			Received,
			ErrorNotify
		}

		 public delegate void NotificationsEventHandler( global::ListenerTalker.Listener.Notification notify,  object exception);

		 private bool mListening;
		 private global::System.Net.Sockets.TcpListener mServer;
		 /// <summary>
		 /// UI culture of the thread that called StartListening, reapplied on the worker so that
		 /// text it produces, such as exception messages, follows the caller's language.
		 /// </summary>
		 private global::System.Globalization.CultureInfo mCurrentCulture;

		 private NotificationsEventHandler NotificationsEvent;
		 public event NotificationsEventHandler Notifications
		{
			 // Lock-free subscribe: combine with a snapshot and publish only if the field still
			 // holds that snapshot, otherwise retry with the newer value, so concurrent adds and
			 // removes never lose a handler.
			 add
			{
				 NotificationsEventHandler notificationsEvent2 = this.NotificationsEvent;
				 NotificationsEventHandler notificationsEventHandler;
				NotificationsEventHandler notificationsEventHandler2;
				do
				{
					notificationsEventHandler = notificationsEvent2;
					notificationsEventHandler2 = (NotificationsEventHandler)global::System.Delegate.Combine(notificationsEventHandler, value);
					notificationsEvent2 = global::System.Threading.Interlocked.CompareExchange<NotificationsEventHandler>(ref this.NotificationsEvent, notificationsEventHandler2, notificationsEventHandler);
				}
				while ((object)notificationsEvent2 != (object)notificationsEventHandler);
			}
			 remove
			{
				 NotificationsEventHandler notificationsEvent2 = this.NotificationsEvent;
				 NotificationsEventHandler notificationsEventHandler;
				NotificationsEventHandler notificationsEventHandler2;
				do
				{
					notificationsEventHandler = notificationsEvent2;
					notificationsEventHandler2 = (NotificationsEventHandler)global::System.Delegate.Remove(notificationsEventHandler, value);
					notificationsEvent2 = global::System.Threading.Interlocked.CompareExchange<NotificationsEventHandler>(ref this.NotificationsEvent, notificationsEventHandler2, notificationsEventHandler);
				}
				while ((object)notificationsEvent2 != (object)notificationsEventHandler);
			}

		}

		public Listener()
		{
			this.mListening = false;
			this.mServer = null;
		}

		 /// <summary>
		 /// Becomes true only once the worker starts, not when StartListening returns.
		 /// </summary>
		 public bool Listening
		{
			 get
			{
				return this.mListening;
			}

		}

		 /// <summary>
		 /// Failures here, such as a port already in use or outside 0 to 65535, are reported as
		 /// ErrorNotify, and then no worker is queued.
		 /// </summary>
		 public void StartListening( int port)
		{
			try
			{
				this.mServer = new global::System.Net.Sockets.TcpListener(global::System.Net.IPAddress.Any, port);
				this.mServer.Start();
				this.mCurrentCulture = global::System.Threading.Thread.CurrentThread.CurrentUICulture;
				global::System.Threading.ThreadPool.QueueUserWorkItem(this.ServerListening);
			}
			catch (global::System.Exception ex)
			{
				global::Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
				 global::ListenerTalker.Listener.NotificationsEventHandler notificationsEvent = this.NotificationsEvent;
				if (notificationsEvent != null)
				{
					notificationsEvent(global::ListenerTalker.Listener.Notification.ErrorNotify, ex.Message);
				}
				global::Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
			}
		}

		 /// <summary>
		 /// Stopping makes the worker's pending AcceptTcpClient throw a SocketException, which ends
		 /// its loop; any error here, including a call before StartListening, is swallowed.
		 /// </summary>
		 public void StopListening()
		{
			try
			{
				this.mServer.Stop();
			}
			catch (global::System.Exception ex)
			{
				global::Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
				global::Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
			}
		}

		 private void ServerListening( object state)
		{
			try
			{
				global::System.Threading.Thread.CurrentThread.CurrentUICulture = this.mCurrentCulture;
				this.mListening = true;
				 global::ListenerTalker.Listener.NotificationsEventHandler notificationsEvent;
				if (this.NotificationsEvent != null)
				{
					notificationsEvent = this.NotificationsEvent;
					if (notificationsEvent != null)
					{
						notificationsEvent(global::ListenerTalker.Listener.Notification.Listening, null);
					}
				}
				 // Each connection gets one read into this 1025-byte buffer: a client sending
				 // "hello" gives bytesRead 5 and text "hello". Bytes past that read are dropped
				 // when the client is closed, and a client that closes without sending gives an
				 // empty Received.
				 byte[] buffer = new byte[1025];
				string text = null;
				int bytesRead;
				while (this.mListening)
				{
					try
					{
						global::System.Net.Sockets.TcpClient tcpClient = this.mServer.AcceptTcpClient();
						bytesRead = tcpClient.GetStream().Read(buffer, 0, buffer.Length);
						text = global::System.Text.Encoding.ASCII.GetString(buffer, 0, bytesRead);
						tcpClient.Close();
						notificationsEvent = this.NotificationsEvent;
						if (notificationsEvent != null)
						{
							notificationsEvent(global::ListenerTalker.Listener.Notification.Received, text);
						}
					}
					catch (global::System.Net.Sockets.SocketException ex)
					{
						global::Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
						this.mListening = false;
						// Interrupted is treated as a deliberate stop: the loop ends without
						// ErrorNotify, so only NotListening follows; any other socket error is
						// reported first.
						if (ex.ErrorCode != (int)global::System.Net.Sockets.SocketError.Interrupted)
						{
							notificationsEvent = this.NotificationsEvent;
							if (notificationsEvent != null)
							{
								notificationsEvent(global::ListenerTalker.Listener.Notification.ErrorNotify, "ErrorCode = " + ex.ErrorCode.ToString() + "\r\n" + ex.Message);
							}
						}
						global::Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
					}
					catch (global::System.Exception ex2)
					{
						// Any other exception, including one thrown by a Received handler, also
						// ends the loop after ErrorNotify.
						global::Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex2);
						this.mListening = false;
						if (this.NotificationsEvent != null)
						{
							notificationsEvent = this.NotificationsEvent;
							if (notificationsEvent != null)
							{
								notificationsEvent(global::ListenerTalker.Listener.Notification.ErrorNotify, ex2.Message);
							}
						}
						global::Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
					}
				}
				// Stops the listener even when the loop ended on an error rather than through
				// StopListening; errors here are ignored.
				try
				{
					this.mServer.Stop();
				}
				catch (global::System.Exception ex3)
				{
					global::Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex3);
					global::Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
				}
				if (this.NotificationsEvent != null)
				{
					notificationsEvent = this.NotificationsEvent;
					if (notificationsEvent != null)
					{
						notificationsEvent(global::ListenerTalker.Listener.Notification.NotListening, null);
					}
				}
			}
			catch (global::System.Exception ex4)
			{
				// Swallows anything that escapes, such as an exception from a Listening or
				// NotListening handler, so the pool thread never sees it.
				global::Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex4);
				global::Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
			}
		}
	}
}
