/*
 * Wraps a COM encoder control in a Windows Forms host so that .NET code can call its methods and
 * receive its progress callbacks as events. AttachInterfaces fetches the control object.
 * CreateSink then uses that object to register a multicaster on the control's event interface. The
 * multicaster turns each callback into an event-args object and raises it through the wrapper,
 * passing the wrapper as sender.
 */
using System;
using System.Diagnostics;
using System.Windows.Forms;
namespace AxMAENCLib {
	[System.Windows.Forms.AxHost.ClsidAttribute("{0d3f8c46-853f-11d5-a844-0080ae000001}")]
	[System.ComponentModel.DefaultEventAttribute("TimeLeft")]
	[System.ComponentModel.DesignTimeVisibleAttribute(true)]
	public class AxMAEnc : ActiveXStandIn.AxHostStandIn  {
		/// <summary>
		/// Stays null until AttachInterfaces succeeds, and each public method throws
		/// InvalidActiveXStateException while it is null.
		/// </summary>
		private MAENCLib._DMAEnc ocx;
		private AxMAEncEventMulticaster eventMulticaster;
		/// <summary>
		/// Set in CreateSink and disconnected in DetachSink.
		/// </summary>
		private ActiveXStandIn.AxHostStandIn.ConnectionPointCookie cookie;
		/// <summary>
		/// The GUID passed here matches the ClsidAttribute above.
		/// </summary>
		public AxMAEnc() : base("0d3f8c46-853f-11d5-a844-0080ae000001") {
			SetAboutBoxDelegate(new AboutBoxDelegate(AboutBox));
		}
		public event _DMAEncEvents_PercentDoneEventHandler PercentDone;
		public event _DMAEncEvents_TimeLeftEventHandler TimeLeft;
		public virtual void AboutBox() {
			if (ocx == null) throw new AxHost.InvalidActiveXStateException("AboutBox",AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.AboutBox();
		}
		public virtual void Stop() {
			if (ocx == null) throw new AxHost.InvalidActiveXStateException("Stop",AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.Stop();
		}
		public virtual void Compress(string infile, string outfile, int mode) {
			if (ocx == null) throw new AxHost.InvalidActiveXStateException("Compress",AxHost.ActiveXInvokeKind.MethodInvoke);
			ocx.Compress(infile, outfile, mode);
		}
		protected override void CreateSink() {
			try {
				eventMulticaster = new AxMAEncEventMulticaster(this);
				// Needs ocx to be attached first. A failure is reported only through Debug.Fail,
				// so no events would be raised afterwards.
				cookie = new ActiveXStandIn.AxHostStandIn.ConnectionPointCookie(ocx, eventMulticaster, typeof(MAENCLib._DMAEncEvents));
			}
			catch (Exception ex) {
				Debug.Fail("Unable to create sink - " + ex.ToString());
			}
		}
		protected override void DetachSink() {
			try {
				// The catch also covers a cookie left null by a failed CreateSink.
				cookie.Disconnect();
			}
			catch (Exception ex) {
				Debug.Fail("Unable to detach sink - " + ex.ToString());
			}
		}
		protected override void AttachInterfaces() {
			try {
				// If the cast fails, ocx stays null and later calls throw
				// InvalidActiveXStateException.
				ocx = (MAENCLib._DMAEnc)GetOcx();
			}
			catch (Exception ex) {
				Debug.Fail("Unable to attach interfaces - " + ex.ToString());
			}
		}
		internal void RaiseOnPercentDone(object sender, _DMAEncEvents_PercentDoneEvent e) {
			// With no subscribers, the callback is dropped.
			if (PercentDone != null) PercentDone(sender, e);
		}
		internal void RaiseOnTimeLeft(object sender, _DMAEncEvents_TimeLeftEvent e) {
			if (TimeLeft != null) TimeLeft(sender, e);
		}
	}
	public delegate void _DMAEncEvents_PercentDoneEventHandler(object sender, _DMAEncEvents_PercentDoneEvent e);
	public delegate void _DMAEncEvents_TimeLeftEventHandler(object sender, _DMAEncEvents_TimeLeftEvent e);
	public class _DMAEncEvents_PercentDoneEvent {
		public double nPercent;
		public _DMAEncEvents_PercentDoneEvent(double nPercent) {
			this.nPercent = nPercent;
		}
	}

	public class _DMAEncEvents_TimeLeftEvent {
		public double nTime;
		public _DMAEncEvents_TimeLeftEvent(double nTime) {
			this.nTime = nTime;
		}
	}

	public class AxMAEncEventMulticaster : MAENCLib._DMAEncEvents {
		private AxMAEnc parent;
		public AxMAEncEventMulticaster(AxMAEnc parent) {
			this.parent = parent;
		}
		public virtual void PercentDone(double nPercent) {
			_DMAEncEvents_PercentDoneEvent e = new _DMAEncEvents_PercentDoneEvent(nPercent);
			// The wrapper, not the COM object, is passed as sender.
			parent.RaiseOnPercentDone(parent, e);
		}
		public virtual void TimeLeft(double nTime) {
			_DMAEncEvents_TimeLeftEvent e = new _DMAEncEvents_TimeLeftEvent(nTime);
			parent.RaiseOnTimeLeft(parent, e);
		}
	}
}
