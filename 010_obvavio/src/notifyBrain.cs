/*
 * Answers the tray code's questions about the Windows service named CLOPD, through a single
 * ServiceController. It also reports whether that service should be active for this machine, and
 * licence state read from fenviRia.remoteSettings.licenceInfo.
 */
using System;
using System.ServiceProcess;

namespace obvavio {
	
	public class notifyBrain {
		
		/// <summary>
		/// apuntamos aquí nuestro controlador de servicio
		/// </summary>
		private ServiceController _ServiceController;
		
		public notifyBrain()
		{
			this.ServiceController = new ServiceController("CLOPD");
		}
		
		
		/// <summary>
		/// apuntamos aquí nuestro controlador de servicio
		/// </summary>
		private ServiceController ServiceController {
			get { return _ServiceController; }
			set { _ServiceController = value; }
		}
		
		public ServiceControllerStatus getServiceStatus()
		{
			ServiceControllerStatus newstatus;
			
			try
			{
				// Refresh is needed because ServiceController caches Status. Any failure, such as
				// the service not being installed, is reported as Stopped, so callers show the
				// not-running icon.
				this.ServiceController.Refresh();
				newstatus = this.ServiceController.Status;
			}
			catch (Exception ex)
			{
				newstatus = ServiceControllerStatus.Stopped;
			}
			
			return newstatus;
		}
		
		public bool serviceMustBeActive()
		{
            return fenviRia.remoteSettings.get_servicioActivo(My.MyProject.Computer.Name, "Everyone");
		}
		
		public bool expireWarning()
		{
            fenviRia.licenceInfoInDB licenceStatus = fenviRia.remoteSettings.licenceInfo;
            return licenceStatus.needsWarningBecauseLicenceIsGoingToExpire();
		}
		
		public bool licenceExpired()
		{
            fenviRia.licenceInfoInDB licenceStatus = fenviRia.remoteSettings.licenceInfo;
            // Any validation result other than Valid counts as expired, not only a plain expiry.
            return (licenceStatus.activeEitherBecauseIsInDemoOrBecauseLicenceIsValid() != fenviRia.licenceInfoInDB.licenceValidationValue.Valid);
			
		}
		
		public fenviRia.licenceInfoInDB.licenceTypes licenceMode()
		{
            fenviRia.licenceInfoInDB licenceStatus = fenviRia.remoteSettings.licenceInfo;
            return licenceStatus.licenceMode();
		}
		
		
		public bool hasMaintenance()
		{
			
            bool adaVal;
			
			string dataStr = "";
            fenviRia.licenceInfoInDB licenceStatus = fenviRia.remoteSettings.licenceInfo;
            // The text returned through dataStr is not used; only the boolean result is passed on.
            adaVal = licenceStatus.lookOnTheServerIfHasMaintenance(ref dataStr);
			
			return adaVal;
		}
	}
}
