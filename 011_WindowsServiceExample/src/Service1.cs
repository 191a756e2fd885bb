/*
 * Runs as a Windows service that writes a timestamped entry to the Application event log about
 * once a second. Main hands one instance to ServiceBase.Run. InitializeComponent builds the timer
 * and the event log. Assigning Timer1 through its setter wires the timer's Elapsed event to
 * Timer1_Elapsed. OnStart and OnStop switch the timer on and off and log each change.
 */
using System;
using System.Diagnostics;
using System.Runtime.CompilerServices;
using System.ServiceProcess;
using System.Timers;

namespace WindowsServiceExample
{
    public class Service1 : ServiceBase
    {
        private System.ComponentModel.IContainer components;

        public Service1()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The components container is disposed only on an explicit dispose, and the base class
        /// always gets to release its resources after it.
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
        /// Run blocks while the service control manager drives the service, calling OnStart and
        /// OnStop on the instance in the array.
        /// </summary>
        [System.MTAThread()]
        public static void Main()
        {
            var ServicesToRun = new ServiceBase[] { new Service1() };
            Run(ServicesToRun);
        }

        /// <summary>
        /// Interval is in milliseconds, so 1000.0 makes Elapsed fire about every second. Entries
        /// are written to the Application log under the source "WindowsServiceExample". The
        /// BeginInit and EndInit calls bracket the setup of both components.
        /// </summary>
        [DebuggerStepThrough()]
        private void InitializeComponent()
        {
            Timer1 = new System.Timers.Timer();
            EventLog1 = new System.Diagnostics.EventLog();
            ((System.ComponentModel.ISupportInitialize)Timer1).BeginInit();
            ((System.ComponentModel.ISupportInitialize)EventLog1).BeginInit();
            Timer1.Enabled = true;
            Timer1.Interval = 1000.0d;
            EventLog1.Log = "Application";
            EventLog1.Source = "WindowsServiceExample";
            ServiceName = "Service1";
            ((System.ComponentModel.ISupportInitialize)Timer1).EndInit();
            ((System.ComponentModel.ISupportInitialize)EventLog1).EndInit();
        }

        internal virtual Timer Timer1
        {
            get
            {
                return _Timer1;
            }

            // The handler is detached from the old timer before the new one is attached. Swapping
            // timers therefore never leaves two timers feeding Timer1_Elapsed, and assigning null
            // only detaches.
            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_Timer1 != null)
                {
                    _Timer1.Elapsed -= Timer1_Elapsed;
                }

                _Timer1 = value;
                if (_Timer1 != null)
                {
                    _Timer1.Elapsed += Timer1_Elapsed;
                }
            }
        }

        internal virtual EventLog EventLog1
        {
            get
            {
                return _EventLog1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _EventLog1 = value;              
            }
        }

        [AccessedThroughProperty("Timer1")]
        private System.Timers.Timer _Timer1;

        [AccessedThroughProperty("EventLog1")]
        private System.Diagnostics.EventLog _EventLog1;

        /// <summary>
        /// The timer's Enabled flag is set here and cleared in OnStop, and that is what starts and
        /// stops the periodic entries.
        /// </summary>
        protected override void OnStart(string[] args)
        {
            Timer1.Enabled = true;
            EventLog1.WriteEntry("Started : " + DateTime.Now.ToLongTimeString());
        }

        protected override void OnStop()
        {
            Timer1.Enabled = false;
            EventLog1.WriteEntry("Stopped : " + DateTime.Now.ToLongTimeString());
        }

        /// <summary>
        /// A System.Timers.Timer raises Elapsed on a thread-pool thread, so each entry is written
        /// off the service's main thread.
        /// </summary>
        private void Timer1_Elapsed(object sender, ElapsedEventArgs e)
        {
            EventLog1.WriteEntry("New Entry : " + DateTime.Now.ToLongTimeString());
        }
    }
}
