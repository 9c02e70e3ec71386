/*
 * Describes a vehicle's identity, production period, engine and power figures, registration dates
 * and image links. Each AutodataCarInfoModel entry in the vehicle's list adds an engine code, a
 * power output and a TechnicalInfoModel. Both classes only hold values.
 */
using System;
using System.Collections.Generic;

namespace Prinevia.Catalog.Ghs
{
    internal class AutodataCarInfoModel
    {
        public string AdditionalInfo { get; set; }
        public string Description { get; set; }
        public string EngineCode { get; set; }
        public string Identifier { get; set; }
        public string PowerOutput { get; set; }
        public TechnicalInfoModel TechnicalInfo { get; set; }
    }
    internal class CarInfoModel
    {
        public string CarId { get; set; }

        public string Manufacturer { get; set; }

        public string ManufacturerId { get; set; }

        public int TypeId { get; set; }

        public int ModelId { get; set; }

        public string CarModel { get; set; }

        public string Description { get; set; }

        public string CarType { get; set; }

        /// <summary>
        /// Non-nullable, so an unset start year or month reads as 0 rather than null.
        /// </summary>
        public int YearOfProductionFrom { get; set; }

        public int MonthOfProductionFrom { get; set; }

        /// <summary>
        /// Unlike the From pair, the end year and month are nullable, so a production range can
        /// have no end value.
        /// </summary>
        public int? YearOfProductionTo { get; set; }

        public int? MonthOfProductionTo { get; set; }

        public string Engine { get; set; }

        public string Power { get; set; }

        public int Kilowatt { get; set; }

        public int Horsepower { get; set; }

        public string EngineCapacityInCC { get; set; }

        /// <summary>
        /// The list properties default to null, so readers must check before iterating.
        /// </summary>
        public List<string> MotorCodes { get; set; }

        public string VerifiedMotorCode { get; set; }

        public List<long> KTypeIds { get; set; }

        public string HsnTsn { get; set; }

        public string ImageUrl { get; set; }

        public string ManufacturerImageUrl { get; set; }

        /// <summary>
        /// Each date is nullable and stays null when no date is known.
        /// </summary>
        public DateTime? ApkDate { get; set; }

        public DateTime? DateAscription { get; set; }

        public DateTime? DateFirstAdmission { get; set; }

        public DateTime? DateFirstAdmissionNL { get; set; }

        public List<AutodataCarInfoModel> AutodataCarInfos { get; set; }
    }
}
