using System;
using Microsoft.VisualBasic;
using System.Windows.Forms;
using System.Management;
using System.Reflection;
using System.Threading;
using System.Diagnostics;
using System.ServiceProcess;

namespace obvavio
{
	/// <summary>
	/// Module-style entry point; the static fields hold the icon, timers and brain for the life of
	/// the process.
	/// </summary>
	[Microsoft.VisualBasic.CompilerServices.StandardModule()]
	sealed class start_notifyIcon
	{
		private static notifyBrain _brain;
		
		private static notifyBrain brain
		{
			get
			{
				return _brain;
			}
			set
			{
				_brain = value;
			}
		}
		
		private static System.Windows.Forms.Timer _timer;
		
		public static System.Windows.Forms.Timer timer
		{
			get
			{
				return _timer;
			}
			set
			{
				_timer = value;
			}
		}
		
		private static System.Windows.Forms.Timer _timer2;
		
		public static System.Windows.Forms.Timer timer2
		{
			get
			{
				return _timer2;
			}
			set
			{
				_timer2 = value;
			}
		}
		
		private static System.Windows.Forms.NotifyIcon _icon;
		
		public static System.Windows.Forms.NotifyIcon icon
		{
			get
			{
				return _icon;
			}
			set
			{
				_icon = value;
			}
		}
		
		private static System.Windows.Forms.Timer _timerSingleClickOnIcon;
		
		public static System.Windows.Forms.Timer timerSingleClickOnIcon
		{
			get
			{
				return _timerSingleClickOnIcon;
			}
			set
			{
				_timerSingleClickOnIcon = value;
			}
		}
		
		static start_notifyIcon()
		{
			brain = new obvavio.notifyBrain();
			timer = new System.Windows.Forms.Timer();
			timer2 = new System.Windows.Forms.Timer();
			icon = new System.Windows.Forms.NotifyIcon();
			// Mono starts a NotifyIcon with no text (null) where .NET starts with ""; the ticks test the text.
			icon.Text = "";
			timerSingleClickOnIcon = new System.Windows.Forms.Timer();
		}
		
		[STAThread()]
        public static void Main()
		{
            My.MyProject.User.InitializeWithWindowsUser();
            string currentUICultureString = fenviRia.remoteSettings.get_currentUICultureString(My.MyProject.Computer.Name);

		    System.Threading.Thread.CurrentThread.CurrentUICulture = new System.Globalization.CultureInfo(currentUICultureString);
		    
		    // Read once at startup; later changes to this option affect only the visibility set on
		    // each tick, not the menu and click handlers.
		    bool showNotifyIcon = !fenviRia.remoteSettings.programOptionsShared.ocultarIconoBarraTareas;
		    
		    
		    //agregamos un manejador para las excepciones no manejadas
		    var currentDomain = AppDomain.CurrentDomain;
		    //Handle the UnhandledException event
		    currentDomain.UnhandledException += new UnhandledExceptionEventHandler(unhandledExceptionHandler);
		    
		    //agregamos nuestro icono
		    icon.Icon = My.Resources.Resources.solvirio_notification_ko;
		    
		    //si no se quiere aparecer icono en la barra de tareas, no se muestra el icono.
		    //al ponerlo como invisible no aparece, pero el programa sigue funcionando por debajo, asi que el icono de la barra de tareas no aparece, pero el servicio sigue comprobando si hay cambios y lanza los oportunos emails
		    icon.Visible = showNotifyIcon;
		    
		    
		    if (showNotifyIcon)
		    {
			    //agregamos el menu
			    var cm = new ContextMenuStrip();
			    // Menu and click handlers are attached only when the icon is shown at start.
			    cm.Items.Add(My.Resources.defaults.notify1, null, new EventHandler(delegate { btnAbrir_click(); }));
			    icon.ContextMenuStrip = cm;
			    
			    //para poder usar doubleclick, hay que usar click!!!
			    icon.Click += new System.EventHandler(delegate(object s, EventArgs a) { if (a is MouseEventArgs) icon_click(s, (MouseEventArgs)a); });
			    
			    //doubleclick
			    icon.DoubleClick += new EventHandler(icon_doubleclick);
			    
		    }
		    
		    var notifyIconRef = new obvavio.notify(icon);
		    
		    
		    // Both timers fire every 2000 ms: the first updates icon and notices, the second
		    // checks the helper.
		    timer.Interval = 2000;
		    timer.Enabled = true;
		    timer.Tick += new System.EventHandler(delegate(object s, EventArgs a) { notifyIconRef.timerTick((System.Windows.Forms.Timer)s, a); });
		    timer.Start();
		    
		    //en timer2Tick sólo se miran los permisos de selvaRex
		    timer2.Interval = 2000;
		    timer2.Enabled = true;
		    timer2.Tick += new System.EventHandler(notifyIconRef.timer2Tick);
		    timer2.Start();
		    
		    
		    
		    //forzamos si estamos caducados
		    if (solvirioSettings.localSettings.connectionString != "")
		    {
			    //si estamos en mantenimiento no se comprueba nada, pero de todas formas puede que detecte la caducidad
			    if (brain.hasMaintenance())
			    {
				    
				    // A maintenance contract clears the failed-check count even if the licence
				    // looks expired.
				    solvirioSettings.localSettings.numberOfFailedLicenceChecks = 0;
				    
			    }
			    else
			    {
				    if (brain.licenceExpired())
				    {
					    // The count is kept in local settings, so it grows across starts; only the
					    // third and later consecutive failures call licenceMode.
					    solvirioSettings.localSettings.numberOfFailedLicenceChecks = solvirioSettings.localSettings.numberOfFailedLicenceChecks + 1;
					    
					    //comprobacion de la licencia mejorada
					    if (solvirioSettings.localSettings.numberOfFailedLicenceChecks > 2)
					    {
						    brain.licenceMode();
					    }
					    
				    }
				    else if (brain.expireWarning())
				    {
					    
				    }
				    else
				    {
					    solvirioSettings.localSettings.numberOfFailedLicenceChecks = 0;
				    }
				    
			    }
		    }
		    
		    System.Windows.Forms.Application.Run();
		}
		
		
		private static void btnAbrir_click()
		{
			string path = solvirioSettings.localSettings.rutaPrograma + "solvirio.exe";
			
			Process.Start(path);
		}
		
		/// <summary>
		/// Cancelling the pending single-click timer stops the menu from opening as well as the
		/// program.
		/// </summary>
		private static void icon_doubleclick(object sender, System.EventArgs e)
		{
			
			timerSingleClickOnIcon.Enabled = false;
			
			string path = solvirioSettings.localSettings.rutaPrograma + "solvirio.exe";
			
			Process.Start(path);
		}
		
		private static void icon_click(System.Object sender, System.Windows.Forms.MouseEventArgs e)
		{
			if (e.Button == System.Windows.Forms.MouseButtons.Left)
			{
				// 200 ms is the window in which a second click turns into a double click instead
				// of opening the menu.
				timerSingleClickOnIcon.Interval = 200;
				timerSingleClickOnIcon.Enabled = true;
				// A new Tick handler is added on every left click, so several ticks can run the
				// menu code once the timer fires.
				timerSingleClickOnIcon.Tick += new System.EventHandler(delegate(object s, EventArgs a) { timerSingleClickOnIconTimerTick((System.Windows.Forms.Timer)s, a); });
				timerSingleClickOnIcon.Start();
				
			}
		}
		
		public static void timerSingleClickOnIconTimerTick(System.Windows.Forms.Timer sender, System.EventArgs e)
		{
			var t = typeof(NotifyIcon);
			// NotifyIcon has no public way to open its menu on left click, so the non-public
			// ShowContextMenu is called by reflection.
			var mi = t.GetMethod("ShowContextMenu", BindingFlags.Instance | BindingFlags.NonPublic);
			mi.Invoke(icon, null);
			
			timerSingleClickOnIcon.Enabled = false;
		}
		
		public static void unhandledExceptionHandler(object sender, UnhandledExceptionEventArgs args)
		{
			
			// The exception is passed to the log's Anotacion method before the thread is aborted.
			solvirioSettings.log.Anotacion(args.ExceptionObject);
			
			System.Threading.Thread.CurrentThread.Abort();
		}
	}
}
