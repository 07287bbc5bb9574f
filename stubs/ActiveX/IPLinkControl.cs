// Stand-in for the IPLink ActiveX control: keeps a list of tags, links to the stand-in data
// server (stubs/IPServer) named by NetworkParam, and raises the control's events on the thread
// that created it, as an ActiveX control does.
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Threading;
using System.Windows.Forms;
using IPLINKLib6;

namespace ActiveX
{
    [Guid("E358936B-CE65-4BF0-9CEE-5B6B1D34E92F")]
    public class IPLinkControl : _DClientIPLink, IConnectionPointContainer, IDisposable
    {
        private readonly ConnectionPoint events;
        private readonly SynchronizationContext context;
        private readonly Dictionary<string, bool> tags = new Dictionary<string, bool>();
        private readonly Dictionary<string, object> cache = new Dictionary<string, object>();
        private readonly Dictionary<string, bool> bits = new Dictionary<string, bool>();
        private TagLink link;
        private bool online;

        public IPLinkControl()
        {
            events = new ConnectionPoint(this, typeof(_DClientIPLinkEvents));
            context = SynchronizationContext.Current ?? new WindowsFormsSynchronizationContext();
            NetworkParam = "";
            ErrMessage = "";
        }

        public string NetworkParam { get; set; }
        public bool CtlUpdate { get; set; }
        public string ErrMessage { get; set; }

        public bool Online
        {
            get { return online; }
            set
            {
                online = value;
                Disconnect();
                if (!value)
                    return;
                try
                {
                    link = TagLink.Open(NetworkParam);
                }
                catch (Exception ex)
                {
                    ErrMessage = ex.Message;
                    Raise(s => s.StateChanged(false));
                    return;
                }
                link.ValueArrived += (sender, tag, val, good) => context.Post(_ => Arrived(sender, tag, val, good), null);
                link.Dropped += sender => context.Post(_ => Dropped(sender), null);
                foreach (KeyValuePair<string, bool> tag in tags)
                    if (tag.Value)
                        link.Subscribe(tag.Key);
                Raise(s => s.StateChanged(true));
            }
        }

        private void Disconnect()
        {
            if (link != null)
                link.Dispose();
            link = null;
            cache.Clear();
        }

        private void Dropped(TagLink sender)
        {
            if (sender != link)
                return;
            Disconnect();
            ErrMessage = "The link to the server is down";
            Raise(s => s.StateChanged(false));
        }

        private void Arrived(TagLink sender, string tag, object value, bool good)
        {
            bool active;
            if (sender != link || !tags.TryGetValue(tag, out active) || !active)
                return;
            if (good)
                cache[tag] = value;
            else
                cache.Remove(tag);
            if (!CtlUpdate)
                return;
            if (good)
                Raise(s => s.ValueChanged(tag, value));
            Raise(s => s.ValueStateChanged(tag, value, good));
            double number;
            bool wasOn, isOn = good && double.TryParse(Convert.ToString(value), out number) && number != 0;
            if (good && !(value is Array) && !(bits.TryGetValue(tag, out wasOn) && wasOn == isOn))
                Raise(s => { if (isOn) s.ValueBitOn(tag, value); else s.ValueBitOff(tag, value); });
            bits[tag] = isOn;
        }

        private void Raise(Action<_DClientIPLinkEvents> call)
        {
            foreach (_DClientIPLinkEvents sink in events.Sinks<_DClientIPLinkEvents>())
                call(sink);
        }

        private bool Fail(string message)
        {
            ErrMessage = message;
            return false;
        }

        public bool AddTag(string TagPath, bool Active)
        {
            tags[TagPath] = Active;
            if (Active && link != null)
                link.Subscribe(TagPath);
            return true;
        }

        public bool ActiveTag(string TagPath, bool Active)
        {
            if (!tags.ContainsKey(TagPath))
                return Fail("The tag is not added: " + TagPath);
            if (link != null && tags[TagPath] != Active)
            {
                if (Active)
                    link.Subscribe(TagPath);
                else
                    link.Unsubscribe(TagPath);
            }
            tags[TagPath] = Active;
            return true;
        }

        public bool DelTag(string TagPath)
        {
            if (!tags.Remove(TagPath))
                return Fail("The tag is not added: " + TagPath);
            cache.Remove(TagPath);
            if (link != null)
                link.Unsubscribe(TagPath);
            return true;
        }

        private bool ForEach(int Count, object TagPaths, object Others, ref object Results, Func<string, object, bool> call)
        {
            object[] results = new object[Count];
            bool all = true;
            for (int i = 0; i < Count; i++)
            {
                results[i] = call((string)((Array)TagPaths).GetValue(i), Others == null ? null : ((Array)Others).GetValue(i));
                all &= (bool)results[i];
            }
            Results = results;
            return all;
        }

        public bool AddTags(int Count, object TagPaths, object Actives, ref object Results)
        {
            return ForEach(Count, TagPaths, Actives, ref Results, (tag, active) => AddTag(tag, (bool)active));
        }

        public bool ActiveTags(int Count, object TagPaths, object Actives, ref object Results)
        {
            return ForEach(Count, TagPaths, Actives, ref Results, (tag, active) => ActiveTag(tag, (bool)active));
        }

        public bool DelTags(int Count, object TagPaths)
        {
            object results = null;
            return ForEach(Count, TagPaths, null, ref results, (tag, unused) => DelTag(tag));
        }

        public bool WriteVal(string TagPath, object Value)
        {
            string error;
            if (link == null)
                return Fail("Not online");
            return link.Write(TagPath, Value, out error) || Fail(error);
        }

        /// <summary>False only when nothing could be written; Results holds each tag's outcome.</summary>
        public bool WriteVals(int Count, object TagPaths, object Values, ref object Results)
        {
            if (link == null)
                return Fail("Not online");
            ForEach(Count, TagPaths, Values, ref Results, WriteVal);
            return true;
        }

        /// <summary>DataSource 0 reads the control's cache of active tags, 1 the server's cache
        /// and 2 the device; the stand-in server holds one value for both.</summary>
        public bool ReadVal(string TagPath, ref object Value, int DataSource)
        {
            string error;
            if (link == null)
                return Fail("Not online");
            if (DataSource == 0)
                return cache.TryGetValue(TagPath, out Value) || Fail("No value in the client cache: " + TagPath);
            return link.Read(TagPath, out Value, out error) || Fail(error);
        }

        public bool ReadVals(int Count, object TagPaths, ref object Values, ref object Results, int DataSource)
        {
            object[] values = new object[Count], results = new object[Count];
            bool all = true;
            for (int i = 0; i < Count; i++)
            {
                results[i] = ReadVal((string)((Array)TagPaths).GetValue(i), ref values[i], DataSource);
                all &= (bool)results[i];
            }
            Values = values;
            Results = results;
            return all;
        }

        public void ClearAll()
        {
            foreach (string tag in new List<string>(tags.Keys))
                DelTag(tag);
        }

        /// <summary>
        /// Shows nothing in this stub, whereas the standard AboutBox method of an ActiveX control
        /// shows its about dialog.
        /// </summary>
        public void AboutBox()
        {
        }

        public void EnumConnectionPoints(out IEnumConnectionPoints ppEnum)
        {
            throw new NotImplementedException();
        }

        public void FindConnectionPoint(ref Guid riid, out IConnectionPoint ppCP)
        {
            // Gives null for an unknown interface id, where a COM container fails the call with
            // CONNECT_E_NOCONNECTION.
            ppCP = events.For(riid);
        }

        public void Dispose()
        {
            Disconnect();
        }
    }
}
