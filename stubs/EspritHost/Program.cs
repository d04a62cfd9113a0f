// Stand-in for the CAM host program (stubs/EspritHost): it opens its window with a document, loads the
// add-in by its ProgId, connects it with the stand-in Application, runs its macros by name (File › Run
// Macro…) and, when the window closes, quits and disconnects it; a failure in an event handler is
// reported on the status line. Run it with Mono:
// MONO_IOMAP=all mono EspritHost.exe
namespace EspritHost
{
    using System;
    using System.IO;
    using System.Reflection;
    using System.Runtime.InteropServices;
    using System.Windows.Forms;
    using Extensibility;

    public sealed class Host
    {
        public const string AddInProgId = "ESPRITRenroRaAddin.Connect";

        public readonly Esprit.Application Application;
        public readonly IDTExtensibility2 AddIn;

        /// <summary>
        /// Makes the stand-in Application over the window, with TempDir (ending in a separator)
        /// holding USER/, and connects the add-in to it.
        /// </summary>
        public Host(HostWindow window, string tempDir)
        {
            MonoCom.RegisterStandIns(typeof(Host).Assembly);
            MonoCom.Factory(typeof(EspritTechnology.TechnologyUtilityClass), () => new FreeTechnologyUtility());
            MonoCom.Factory(typeof(Esprit.KBMManagerUI.UIManagerClass), () => new HostToolLibrary(() => ((HostDocument)Application.Document).HostTools));
            HostGeometry.Register();
            Application = new HostApplication(window, tempDir);
            Assembly.Load("ESPRITRenroRaAddin");
            AddIn = (IDTExtensibility2)Microsoft.VisualBasic.Interaction.CreateObject(AddInProgId);
            Array custom = new object[0];
            AddIn.OnConnection(Application, ext_ConnectMode.ext_cm_Startup, Application.AddIn, ref custom);
            window.RunMacro = RunMacro;
        }

        /// <summary>
        /// The host's macro facility: calls the public method without arguments of that name of the
        /// connected add-in (late bound, so the case of the name doesn't matter), and says what
        /// ran or why not.
        /// </summary>
        public string RunMacro(string name)
        {
            try
            {
                AddIn.GetType().InvokeMember(name, BindingFlags.InvokeMethod | BindingFlags.Public | BindingFlags.Instance | BindingFlags.IgnoreCase, null, AddIn, null);
                return "Macro " + name + " ran";
            }
            catch (MissingMethodException)
            {
                return "The add-in has no macro " + name;
            }
            catch (TargetInvocationException e)
            {
                return "Macro " + name + " failed: " + e.InnerException.Message;
            }
        }

        /// <summary>
        /// The host quits (BeforeQuit, the document closes) and disconnects the add-in. A failure
        /// of the add-in is reported and goes no further, as a failed HRESULT would.
        /// </summary>
        public void Disconnect()
        {
            Array custom = new object[0];
            try
            {
                ((HostApplication)Application).Quit();
            }
            catch (Exception e)
            {
                Console.Error.WriteLine("Quitting failed: " + e.Message);
            }
            try
            {
                AddIn.OnDisconnection(ext_DisconnectMode.ext_dm_HostShutdown, ref custom);
            }
            catch (Exception e)
            {
                Console.Error.WriteLine("OnDisconnection failed: " + e.Message);
            }
        }

        [STAThread]
        static void Main()
        {
            System.Windows.Forms.Application.EnableVisualStyles();
            var window = new HostWindow();
            var host = new Host(window, Path.Combine(Path.GetTempPath(), "EspritHost") + Path.DirectorySeparatorChar);
            window.FormClosed += (s, e) => host.Disconnect();
            // A failure in an event handler (the add-in's forms) is reported and the host goes on,
            // as a Windows Forms program does by default.
            System.Windows.Forms.Application.ThreadException += (s, e) =>
            {
                window.Status.Text = "Failed: " + e.Exception.Message;
                Console.Error.WriteLine(e.Exception);
                ReleaseCapture(window);
            };
            System.Windows.Forms.Application.Run(window);
        }

        /// <summary>
        /// Frees the mouse from the control whose click failed: Mono keeps it captured there
        /// (Windows releases it as the button comes up), so every later click would go to it.
        /// </summary>
        static void ReleaseCapture(Control control)
        {
            if (control.Capture) control.Capture = false;
            foreach (Control child in control.Controls) ReleaseCapture(child);
        }
    }

    /// <summary>
    /// What the add-in's New TechnologyUtilityClass() stands for: a utility tied to no document,
    /// whose events are subscribed to and never raised.
    /// </summary>
    [ComVisible(true), ClassInterface(ClassInterfaceType.None)]
    public class FreeTechnologyUtility : EspritTechnology._ITechnologyUtilityEvents_Event
    {
#pragma warning disable CS0067
        public event EspritTechnology._ITechnologyUtilityEvents_OnEditEventHandler OnEdit;
        public event EspritTechnology._ITechnologyUtilityEvents_OnShutdownEventHandler OnShutdown;
        public event EspritTechnology._ITechnologyUtilityEvents_OnBeforeRebuildEventHandler OnBeforeRebuild;
        public event EspritTechnology._ITechnologyUtilityEvents_OnInitializeCompleteEventHandler OnInitializeComplete;
        public event EspritTechnology._ITechnologyUtilityEvents_OnBeforeCalculationEventHandler OnBeforeCalculation;
        public event EspritTechnology._ITechnologyUtilityEvents_ActionEventHandler Action;
#pragma warning restore CS0067
    }
}
