// Stand-in for the panel browser ActiveX control: opens a panel file of the form
//   <Panel><Variable Name="a" Value="" /><Button Text="Start" Event="StartPressed" /></Panel>
// shows its buttons, raises PanelEvent with a clicked button's event name, and gives the panel
// methods "::SetVariable"(name, value) and "::GetVariable"(name).
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using System.Xml;
using PAPANELBROWSERACTIVEXLib6u;

namespace ActiveX
{
    [Guid("9472DF6B-EF86-443F-A3E7-2D09352BFE61")]
    public class PanelBrowserControl : FlowLayoutPanel, _DPAPanelBrowserActiveX, IConnectionPointContainer
    {
        private readonly ConnectionPoint events;
        private readonly Dictionary<string, object> variables = new Dictionary<string, object>();
        private string currentDirectory;
        private string lastError = "";

        public PanelBrowserControl()
        {
            events = new ConnectionPoint(this, typeof(_DPAPanelBrowserActiveXEvents));
            FileName = "";
        }

        public string FileName { get; set; }

        /// <summary>The folder that relative panel paths resolve against; the working directory
        /// until one is set.</summary>
        public string CurrentDirectory
        {
            get { return currentDirectory ?? Environment.CurrentDirectory; }
            set { currentDirectory = value; }
        }

        private bool Fail(string message)
        {
            lastError = message;
            return false;
        }

        public bool OpenFile(string FileName)
        {
            string path = Path.GetFullPath(Path.Combine(CurrentDirectory, FileName.Replace('\\', Path.DirectorySeparatorChar)));
            XmlDocument panel = new XmlDocument();
            try
            {
                panel.Load(path);
            }
            catch (Exception ex)
            {
                return Fail("Cannot open the panel file " + path + ": " + ex.Message);
            }
            Controls.Clear();
            variables.Clear();
            foreach (XmlElement variable in panel.SelectNodes("/Panel/Variable"))
                variables[variable.GetAttribute("Name")] = variable.GetAttribute("Value");
            foreach (XmlElement button in panel.SelectNodes("/Panel/Button"))
            {
                string eventName = button.GetAttribute("Event");
                Button control = new Button { Text = button.GetAttribute("Text"), AutoSize = true };
                control.Click += (sender, e) =>
                {
                    foreach (_DPAPanelBrowserActiveXEvents sink in events.Sinks<_DPAPanelBrowserActiveXEvents>())
                        sink.PanelEvent(eventName, null, null);
                };
                Controls.Add(control);
            }
            this.FileName = path;
            lastError = "";
            return true;
        }

        public object CallPanelMethod(string Name, object p1, object p2, object p3, object p4, object p5, object p6, object p7, object p8, object p9, object p10)
        {
            string name = Convert.ToString(p1);
            if (FileName.Length == 0)
                return Fail("No panel is open");
            if (!variables.ContainsKey(name))
                return Fail("The panel has no variable " + name);
            lastError = "";
            if (Name == "::GetVariable")
                return variables[name];
            if (Name != "::SetVariable")
                return Fail("The panel has no method " + Name);
            variables[name] = p2;
            return true;
        }

        public string GetLastError()
        {
            return lastError;
        }

        /// <summary>
        /// An ActiveX control's standard AboutBox shows its about dialog; this stub shows nothing.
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
            // An unknown interface id yields null here instead of the CONNECT_E_NOCONNECTION
            // failure a COM container returns.
            ppCP = events.For(riid);
        }
    }
}
