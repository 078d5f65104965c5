/*
 * Provides a cache-facing component that creates fomeng1 reports. It reports fixed settings:
 * cacheable, no shared database logon info, and the default timeout. Setting any of these values
 * has no effect.
 */
using System;
using System.Drawing;
using System.ComponentModel;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.ReportSource;
using CrystalDecisions.Shared;

namespace Cheques
{
  [ToolboxBitmapAttribute (typeof(ExportOptions), "report.bmp")]
  public class Cachedfomeng1 : Component, ICachedReport
  {   
		public Cachedfomeng1 ()
		{
		}

		public virtual bool IsCacheable
		{
			get
            {
				return true;
            }
			
			set {}
		}
		
		public virtual bool ShareDBLogonInfo
		{
			get
            {
				return false;
            }
			
			set {}
		}
		
		public virtual TimeSpan CacheTimeOut
		{
			get
            {
				return CachedReportConstants.DEFAULT_TIMEOUT;
            }
			
			set {}
		}
		
        public virtual ReportDocument CreateReport() 
        {
			ReportDocument reportObj = new fomeng1();
            
			// The Site is copied so the report joins this component's container.
			reportObj.Site = this.Site;
			return reportObj;
        }
        
        public virtual string GetCustomizedCacheKey (RequestContext request)
		{
			// Returns null, so no request-specific key is supplied.
			string key = null;
			
			return key;
		}
    }
}
