/*
 * Sends one text message per call over a fresh TCP connection and reports progress through the
 * Notifications event. Send connects, raises Connected, writes the text as ASCII, then raises
 * Sended with the text; on any exception it raises ErrorNotify with the message instead. The
 * finally block then closes the stream and client and raises NotConnected in every case. Send is
 * synchronous, so handlers run on the caller's thread.
 */
#pragma warning disable CS0402, CS0162, CS0219, CS1966, CS0067, CS0109, CS1685, CS0436


namespace ListenerTalker
{
	public class Talker
	{
		/// <summary>
		/// NotConnected always comes last, after either Sended or ErrorNotify.
		/// </summary>
		public enum Notification
		{
			Connected = 0,
			NotConnected,
			Sended,
			ErrorNotify
		}

		 public delegate void NotificationsEventHandler( global::ListenerTalker.Talker.Notification notify,  object data);

		 private NotificationsEventHandler NotificationsEvent;
		 /// <summary>
		 /// Uses the same lock-free compare-and-swap retry as Listener's event, so concurrent
		 /// subscribers are never lost.
		 /// </summary>
		 public event NotificationsEventHandler Notifications
		{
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

		 /// <summary>
		 /// timeout is in milliseconds for reads and writes, and the default 0 means no limit;
		 /// Connect is not bound by it. Characters outside ASCII are sent as '?'.
		 /// </summary>
		 public void Send( string text,  string host,  int port,  int timeout = 0)
		{
			 global::System.Net.Sockets.TcpClient tcpClient = null;
			 global::System.Net.Sockets.NetworkStream networkStream = null;
			try
			{
				tcpClient = new global::System.Net.Sockets.TcpClient();
				tcpClient.ReceiveTimeout = timeout;
				tcpClient.SendTimeout = timeout;
				tcpClient.Connect(host, port);
				 // An exception thrown by a Connected or Sended handler lands in the catch below
				 // and is reported as ErrorNotify.
				 global::ListenerTalker.Talker.NotificationsEventHandler notificationsEvent = this.NotificationsEvent;
				if (notificationsEvent != null)
				{
					notificationsEvent(global::ListenerTalker.Talker.Notification.Connected, null);
				}
				networkStream = tcpClient.GetStream();
				 byte[] bytes = global::System.Text.Encoding.ASCII.GetBytes(text);
				networkStream.Write(bytes, 0, bytes.Length);
				notificationsEvent = this.NotificationsEvent;
				if (notificationsEvent != null)
				{
					notificationsEvent(global::ListenerTalker.Talker.Notification.Sended, text);
				}
				return;
			}
			catch (global::System.Exception ex)
			{
				global::Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
				 global::ListenerTalker.Talker.NotificationsEventHandler notificationsEvent2 = this.NotificationsEvent;
				if (notificationsEvent2 != null)
				{
					notificationsEvent2(global::ListenerTalker.Talker.Notification.ErrorNotify, ex.Message);
				}
				global::Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
				return;
			}
			finally
			{
				// Cleanup errors, such as a null stream when Connect failed before GetStream, are
				// swallowed so that NotConnected is still raised.
				try
				{
					networkStream.Flush();
					networkStream.Close();
					networkStream.Dispose();
					tcpClient.Close();
				}
				catch (global::System.Exception ex)
				{
					global::Microsoft.VisualBasic.CompilerServices.ProjectData.SetProjectError(ex);
					global::Microsoft.VisualBasic.CompilerServices.ProjectData.ClearProjectError();
				}
				 global::ListenerTalker.Talker.NotificationsEventHandler notificationsEvent3 = this.NotificationsEvent;
				if (notificationsEvent3 != null)
				{
					notificationsEvent3(global::ListenerTalker.Talker.Notification.NotConnected, null);
				}
			}
		}
	}
}
