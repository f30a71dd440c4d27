/*
 * Keeps a tray icon in step with a Windows service and a helper process, driven by two timers.
 * timerTick picks the icon, tooltip and balloon from two things: the service status and the count
 * of directories whose audit permissions are being changed. showMessageOnce carries state between
 * ticks so that each balloon shows once per change. timer2Tick starts selvaRex when the service
 * should be active and no selvaRex process belongs to the current user.
 */
using System;
using Microsoft.VisualBasic;
using System.Management;
using System.Windows.Forms;
using System.Diagnostics;
using System.ServiceProcess;

namespace obvavio
{
	public class notify
	{
		
		private obvavio.notifyBrain _brain;
		
		private obvavio.notifyBrain brain
		{
			get
			{
				return this._brain;
			}
			set
			{
				this._brain = value;
			}
		}
		
		private System.Windows.Forms.NotifyIcon _icon;
		
		private System.Windows.Forms.NotifyIcon icon
		{
			get
			{
				return this._icon;
			}
			set
			{
				this._icon = value;
			}
		}
		
		public notify(System.Windows.Forms.NotifyIcon notifyiconRef) : base()
		{
			this.brain = new obvavio.notifyBrain();
			// Because the flag starts true, the first tick that sees pending directories shows the
			// configuration balloon.
			this.showMessageOnce = true;
			this.icon = notifyiconRef;
		}
		
		public void timerTick(System.Windows.Forms.Timer sender, System.EventArgs e)
		{
			// Stopping before the update and restarting after it makes the next interval count
			// from the end of this work, not from the previous tick.
			sender.Stop();
			this.setIconToServiceStatus();
			sender.Start();
		}
		
		private bool _showMessageOnce;
		
		public bool showMessageOnce
		{
			get
			{
				return this._showMessageOnce;
			}
			set
			{
				this._showMessageOnce = value;
			}
		}
		
		private void setIconToServiceStatus()
		{
			fenviRia.programOptions options = fenviRia.remoteSettings.programOptionsShared;
			
			if (!options.ocultarIconoBarraTareas)
			{
				this.icon.Visible = true;
				
				if (this.brain.getServiceStatus() == System.ServiceProcess.ServiceControllerStatus.Running)
				{
					// Example with the service running: ticks that see 2, 2, then 0 pending
					// directories show the configuration balloon on the first tick and nothing on
					// the second. On the third tick they show the finished balloon and set the
					// flag back to true.
					if (solvirioSettings.localSettings.directoriesWhoseAuditPermissionsAreBeingModified.Count > 0)
					{
						if (this.showMessageOnce)
						{
							this.showMessageOnce = false;
							
							string message = My.Resources.defaults.notify6;
							this.icon.ShowBalloonTip(7000, My.Resources.defaults.notify7, message, System.Windows.Forms.ToolTipIcon.Info);
							this.icon.Icon = My.Resources.Resources.solvirio_notification_config_1;
							
							
							
							// In every branch, a tooltip that already contains notify8 is left
							// unchanged.
							if (!this.icon.Text.Contains(My.Resources.defaults.notify8))
							{
								this.icon.Text = My.Resources.defaults.notify9;
							}
						}
						
					}
					else
					{
						this.icon.Icon = My.Resources.Resources.solvirio_notification_ok;
						
						if (!this.icon.Text.Contains(My.Resources.defaults.notify8))
						{
							this.icon.Text = My.Resources.defaults.notify10;
						}
						
						if (!this.showMessageOnce)
						{
							string message = My.Resources.defaults.notify11;
							
							this.icon.ShowBalloonTip(7000, My.Resources.defaults.notify12, message, System.Windows.Forms.ToolTipIcon.Info);
							
							this.showMessageOnce = true;
						}
						
					}
					
					
				}
				else
				{
					this.icon.Icon = My.Resources.Resources.solvirio_notification_ko;
					this.showMessageOnce = true;
					
					if (!this.icon.Text.Contains(My.Resources.defaults.notify8))
					{
						this.icon.Text = My.Resources.defaults.notify13;
					}
				}
			}
			else
			{
				this.icon.Visible = false;
			}
		}
		
		private void checkHelperIsRunning()
		{
			if (this.brain.serviceMustBeActive())
			{
				try
				{
					bool isRunning = false;
					Process[] processList = solvirioSettings.procesos.getProcessesByProgramName("selvaRex").ToArray();
					foreach (Process process in processList)
					{
						// Only a selvaRex process owned by the same Domain\User as the current
						// Windows user counts as running.
						if (this.getProcessOwner(process.Id.ToString()) == My.MyProject.User.Name)
						{
							isRunning = true;
							break;
						}
					}
					
					if (!isRunning)
					{
						try
						{
							Process.Start(solvirioSettings.localSettings.rutaPrograma + "selvaRex.exe");
						}
						catch (Exception ex)
						{
							
						}
					}
				}
				catch (Exception ex)
				{
					
				}
			}
		}
		
		
		public string getProcessOwner(string procId)
		{
			string[] argList = new string[2];
			string returnVal = "";
			uint processId;
			if (!uint.TryParse(procId, out processId))
			{
				return returnVal;
			}
			ManagementObjectSearcher searcher = new ManagementObjectSearcher(new SelectQuery("SELECT * FROM Win32_Process WHERE ProcessId = " + processId.ToString()));
			foreach (ManagementObject obj in searcher.Get())
			{
				if (Convert.ToString(obj["ProcessId"]) == processId.ToString())
				{
					argList = new string[2];
					// GetOwner fills its out parameters User then Domain into the array, so the
					// result reads Domain\User; if no row matches, the result is the empty string.
					obj.InvokeMethod("GetOwner", argList);
					returnVal = argList[1] + "\\" + argList[0];
				}
			}
			return returnVal;
		}
		
		public void timer2Tick(object sender, System.EventArgs e)
		{
			this.checkHelperIsRunning();
		}
		
	}
}
