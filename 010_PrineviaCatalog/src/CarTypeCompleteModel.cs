/*
 * Extends CarTypeModel with the manufacturer, model and type names, engine and power data, motor
 * codes, and several optional vehicle dates.
 */
using System;
using System.Collections.Generic;

namespace Prinevia.Catalog
{
	public class CarTypeCompleteModel : CarTypeModel
	{
		public string Manufacturer { get; set; }
		public string Model { get; set; }
		public string Type { get; set; }
		public string Engine { get; set; }
		public string Power { get; set; }
		public int Kilowatt { get; set; }
		public int Horsepower { get; set; }
		public List<string> MotorCodes { get; set; }
		public DateTime? DateAPK { get; set; }
		public DateTime? DateAscription { get; set; }
		public DateTime? DateFirstAdmission { get; set; }
		public DateTime? DateFirstAdmissionNL { get; set; }
		
		/// <summary>
		/// Hides the settable base Description, so code holding a CarTypeModel reference still
		/// reads the base value. For example, "A", "B" and "C" give "A B C", and null parts leave
		/// extra spaces.
		/// </summary>
		public string Description
		{
			get
			{
				return $"{this.Manufacturer} {this.Model} {this.Type}";
			}
		}

        public CarTypeCompleteModel()
        {
            // Starts empty so callers can add codes without a null check.
            this.MotorCodes = new List<string>();
        }
    }
}
