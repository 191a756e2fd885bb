/*
 * Registers the service with Windows when an installation tool runs this assembly.
 * RunInstaller(true) makes such tools create this class and run the two child installers it puts
 * in Installers. The process installer leaves Username and Password null, and the service
 * installer sets the name, display name and automatic start. The ServiceName it sets must match
 * the one Service1 gives itself.
 */
using System.Configuration.Install;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.ServiceProcess;

namespace WindowsServiceExample
{
    /// <summary>
    /// Without this attribute, installation tools skip the class and nothing is registered.
    /// </summary>
    [System.ComponentModel.RunInstaller(true)]
    public class ProjectInstaller : System.Configuration.Install.Installer
    {
        private System.ComponentModel.IContainer components;

        public ProjectInstaller() => InitializeComponent();

        /// <summary>
        /// The components container is released only on an explicit dispose, and the base installer
        /// always gets to release its own resources afterwards.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                    components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Both installers are created before they are configured and then added together.
        /// "Service1" must equal the name Service1 sets in its own InitializeComponent.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            _ServiceProcessInstaller1 = new System.ServiceProcess.ServiceProcessInstaller();
            _ServiceInstaller1 = new System.ServiceProcess.ServiceInstaller();
            ServiceProcessInstaller1.Password = null;
            ServiceProcessInstaller1.Username = null;
            ServiceInstaller1.DisplayName = "PELROTRA Windows Service";
            ServiceInstaller1.ServiceName = "Service1";
            ServiceInstaller1.StartType = System.ServiceProcess.ServiceStartMode.Automatic;
            Installers.AddRange(new Installer[] {
                ServiceProcessInstaller1,
                ServiceInstaller1
            });
        }

        [AccessedThroughProperty("ServiceProcessInstaller1")]
        private ServiceProcessInstaller _ServiceProcessInstaller1;

        [AccessedThroughProperty("ServiceInstaller1")]
        private ServiceInstaller _ServiceInstaller1;

        internal virtual ServiceProcessInstaller ServiceProcessInstaller1
        {
            get
            {
                return _ServiceProcessInstaller1;
            }

            // Synchronized locks on this instance, so concurrent assignments to either installer
            // field run one at a time.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ServiceProcessInstaller1 = value;               
            }
        }

        internal virtual ServiceInstaller ServiceInstaller1
        {
            get
            {
                return _ServiceInstaller1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _ServiceInstaller1 = value;                
            }
        }
    }
}
