/*
 * Exposes the contingsd.rpt report resource as a typed ReportClass. Its resource names are
 * constants, and Section1 through Section5 read the first five sections of the report definition.
 */
using System.ComponentModel;
using CrystalDecisions.Shared;
using CrystalDecisions.CrystalReports.Engine;

namespace Cheques
{
    public class contingsd : ReportClass
    {
        public contingsd()
        {
        }

        public override string ResourceName
        {
            get { return "contingsd.rpt"; }
            // The empty setter drops assignments, so the resource name stays fixed.
            set {}
        }
		
		public override bool NewGenerator
		{
			get
			{
				return true;
			}
			set{}
		}

		/// <summary>
		/// This name adds the Cheques namespace prefix to ResourceName, matching the manifest name
		/// of the embedded report.
		/// </summary>
		public override string FullResourceName
		{
			get
			{
				return "Cheques.contingsd.rpt";
			}
			set{}
		}

		/// <summary>
		/// Each accessor indexes Sections at its number minus one; for example, Section5 reads
		/// Sections[4]. The attributes hide these accessors from the property grid and from
		/// generated designer code.
		/// </summary>
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section1 => ReportDefinition.Sections[0];
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section2 => ReportDefinition.Sections[1];
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section3 => ReportDefinition.Sections[2];
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section4 => ReportDefinition.Sections[3];
		[Browsable(false)]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		public CrystalDecisions.CrystalReports.Engine.Section Section5 => ReportDefinition.Sections[4];
	}
}
