/*
 * Exposes a component with two methods as a Windows Forms control: each checks that
 * AttachInterfaces has stored the component in ocx, throws InvalidActiveXStateException if not,
 * and otherwise forwards the call. This control connects no event sink, so the base's empty
 * CreateSink and DetachSink apply.
 */
namespace AxFREEDBControl
{
    [System.Windows.Forms.AxHost.ClsidAttribute("{65491d72-fb4a-47cc-91be-9c354e69bf28}")]
    [System.ComponentModel.DesignTimeVisibleAttribute(true)]
    public class AxuFREEDB : ActiveXStandIn.AxHostStandIn
    {
        private FREEDBControl._uFREEDB ocx;
        public AxuFREEDB() : 
                base("65491d72-fb4a-47cc-91be-9c354e69bf28")
        {
        }
        public virtual short GetTrackTime(ref short idx)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("GetTrackTime", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            // GetTrackTime maps to the component's get_GetTrackTime accessor and passes idx by
            // reference, so any change the component makes to it reaches the caller.
            return this.ocx.get_GetTrackTime(ref idx);
        }
        public virtual string SecondsToTimeString(ref short Seconds)
        {
            if ((this.ocx == null))
            {
                throw new System.Windows.Forms.AxHost.InvalidActiveXStateException("SecondsToTimeString", System.Windows.Forms.AxHost.ActiveXInvokeKind.MethodInvoke);
            }
            return this.ocx.SecondsToTimeString(ref Seconds);
        }
        protected override void AttachInterfaces()
        {
            try
            {
                this.ocx = ((FREEDBControl._uFREEDB)(this.GetOcx()));
            }
            catch (System.Exception)
            {
            }
        }
    }
}
