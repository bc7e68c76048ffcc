using System;

namespace ralroTix
{
    [Serializable]
    public class ProfileFile : IDeepCloneable
    {
        public const byte MIDNIGHT_MSK = 0x80;
        public const int PROFILE_SIZE = 17;
        public const int MAX_INTERVALS = 6;
        private byte intervalNum;
        private short[] minuteDuration;
        private byte[] dimmingValue;

        public ProfileFile()
        {
            intervalNum = 0;
            // A profile of N intervals needs only N-1 durations, because the last interval runs
            // until the profile ends.
            minuteDuration = new short[MAX_INTERVALS - 1];
            dimmingValue = new byte[MAX_INTERVALS];
        }

        public byte IntervalNum
        {
            get
            {
                return intervalNum;
            }
            set
            {
                intervalNum = value;
            }
        }

        public short[] MinuteDuration
        {
            get
            {
                return minuteDuration;
            }
            set
            {
                minuteDuration = value;
            }
        }

        public byte[] DimmingValue
        {
            get
            {
                return dimmingValue;
            }
            set
            {
                dimmingValue = value;
            }
        }

        /// <summary>
        /// ProfileFile holds only value-type arrays, and the shallow copy already duplicates them,
        /// so it serves as the deep copy as well.
        /// </summary>
        public object DeepClone()
        {
            return ShallowClone();
        }

        /// <summary>
        /// Copies element by element into the new instance's own arrays, so the clone never shares
        /// the arrays.
        /// </summary>
        public object ShallowClone()
        {
            ProfileFile tmp = new ProfileFile();
            tmp.IntervalNum = intervalNum;
            for (int i = 0; i < minuteDuration.Length; i++)
                tmp.MinuteDuration[i] = minuteDuration[i];
            for (int i = 0; i < dimmingValue.Length; i++)
                tmp.DimmingValue[i] = dimmingValue[i];
            return tmp;
        }
    }

    /// <summary>
    /// Class that represent a geographic position and its offset to UTC
    /// </summary>
    [Serializable]
    public class MappointFile : IDeepCloneable
    {
        #region Const

            /// <summary>
            /// 2*2 + 3*1 = 7 bytes: two short degree values plus two minute bytes and the sbyte UTC
            /// offset.
            /// </summary>
            public const int SIZE = 2 * sizeof(short) + 3 * sizeof(byte);
        #endregion

        #region Var

        private short mlatitude_degree;
        private byte mlatitude_minutes;
        private short mlongitude_degree;
        private byte mlongitude_minutes;
        private sbyte moffsetToUTC;

        #endregion
        /// <summary>
        /// These values are the same fallbacks the setters use, so they pass validation unchanged.
        /// </summary>
        public static MappointFile Rome()
        {
            MappointFile mpf = new MappointFile();
            mpf.LatitudeDegree = 41;
            mpf.LatitudeMinutes = 54;
            mpf.LongitudeDegree = -12;
            mpf.LongitudeMinutes = 29;
            mpf.OffsetToUTC = - 1;
            return mpf;
        }
        #region Property
        public MappointFile()
        {
            Clear();
        }
        public short LatitudeDegree
        {
            get { return mlatitude_degree; }
            set 
            {
                // An out-of-range value is replaced with the Rome default rather than rejected.
                // Callers never get an exception, but their value may be silently changed.
                if (value < -90) value = 41;
                if (value > 90) value = 41;
                mlatitude_degree = value; 
            }
        }

        public byte LatitudeMinutes
        {
            get { return mlatitude_minutes; }
            set
            {
                if (value > 59) value = 54;
                mlatitude_minutes = value;
            }
        }

        public short LongitudeDegree
        {
            get { return mlongitude_degree; }
            set 
            {
                if (value < -180) value = -12;
                if (value > 180) value = -12;
               mlongitude_degree = value;
            }
        }

        public byte LongitudeMinutes
        {
            get { return mlongitude_minutes; }
            set
            {
                if (value > 59) value = 29;
                mlongitude_minutes = value;
            }
        }

        public sbyte OffsetToUTC
        {
            get { return moffsetToUTC; }
            set 
            {
                if (value < -12) value = - 1;
                if (value > 12) value = - 1;
                moffsetToUTC = value; 
            }
        }
        #endregion

        #region Method

        /// <summary>
        /// Writes the fields directly and bypasses the setters. The zero values are all within
        /// range anyway.
        /// </summary>
        public void Clear()
        {
            mlatitude_degree = 0;
            mlatitude_minutes = 0;
            mlongitude_degree = 0;
            mlongitude_minutes = 0;
            moffsetToUTC = 0;
        }

        #endregion

        #region IDeepCloneable Members

        public object  DeepClone()
        {
            return ShallowClone();
        }

        /// <summary>
        /// Goes through the setters, but the source fields are already in range, so the values come
        /// across unchanged.
        /// </summary>
        public object ShallowClone()
        {
            MappointFile tmp = new MappointFile();
            tmp.LatitudeDegree = mlatitude_degree;
            tmp.LatitudeMinutes = mlatitude_minutes;
            tmp.LongitudeDegree = mlongitude_degree;
            tmp.LongitudeMinutes = mlongitude_minutes;
            tmp.OffsetToUTC = moffsetToUTC;
            return tmp;
        }

        #endregion

    }

    /// <summary>
    /// Class that represent a clo number data, like CO2 saving, power consumption, ...
    /// </summary>
    [Serializable]
    public class CloOutData : IDeepCloneable
    {
        /// <summary>
        /// ABSOLUTE_MAX_YEARS constant
        /// </summary>
        public const int ABSOLUTE_MAX_YEARS = 30;

        #region Var

        /// <summary>
        /// attribute to represent an array of yearData instances, containing the measurements 
        /// </summary>
        private CloYearData[] yearData;
        private ushort noCloConsumption;
        private ushort cloConsumption;
        private ushort cloSaving;
        private DateTime timestamp;
        private ushort productLineID;
        private string ralrotixProductCode;
        private string evvanixProductCode;
        private byte opticID;
        private byte avgPower;
        private double kc02;
        #endregion

        #region Operator
        public static bool operator ==(CloOutData yd1, CloOutData yd2)
        {
            // argument N1 == N2 to avoid 
            // the overloading sintax of the == operator
            if (object.ReferenceEquals(yd1, yd2))
                return true;

            // if one or both the object
            // are null then return false
            if (object.ReferenceEquals(yd1, null) ||
                object.ReferenceEquals(yd2, null))
                return false;

            if (
                yd1.CloConsumption != yd2.CloConsumption ||
                yd1.NoCloConsumption != yd2.NoCloConsumption ||
                yd1.CloSaving != yd2.CloSaving ||
                yd1.Timestamp != yd2.Timestamp ||
                yd1.ProductLineID != yd2.ProductLineID ||
                yd1.ralroTixProductCode != yd2.ralroTixProductCode ||
                yd1.EvvanixProductCode != yd2.EvvanixProductCode ||
                yd1.OpticID != yd2.OpticID ||
                yd1.AvgPower != yd2.AvgPower ||
                yd1.KC02 != yd2.KC02)
            {
                return false;
            }

            // After the scalar fields, the year arrays must match in length and then element by
            // element, using CloYearData's field-wise ==.
            if (yd1.YearData.Length != yd2.YearData.Length)
            {
                return false;
            }
            for (int i = 0; i < yd1.YearData.Length; i++)
            {
                if (yd1.YearData[i] != yd2.YearData[i])
                    return false;
            }
            return true;
        }

        public static bool operator !=(CloOutData yd1, CloOutData yd2)
        {
            return !(yd1 == yd2);
        }

        public override bool Equals(object obj)
        {
                return this == (obj as CloOutData);
        }

        public override int GetHashCode()
        {
            // From a field that == compares, so equal instances hash alike.
            return productLineID.GetHashCode();
        }
        #endregion
        #region Property
        public CloYearData[] YearData
        {
            get { return yearData; }
            set { yearData = value; }
        }

        public double KC02
        {
            get { return kc02; }
            set { kc02 = value; }
        }

        /// <summary>
        /// Return how many KW/h we spend, scaled by the dimming factor
        /// </summary>
        /// <param name="avgDim">The dimming factor</param>
        /// <returns>The rounded consumption with the dimming applied</returns>
        public int RealCloConsumption(double avgDim)
        { 
            // Worked example: cloConsumption 200 with avgDim 0.75 gives Math.Round(150.0) = 150.
            return (int) Math.Round(cloConsumption * avgDim);
        }

        public ushort CalcCO2Saving(double avgDim)
        {
            // At full output (avgDim exactly 1.0) the stored precomputed saving is returned
            // instead of recalculating it.
            if (avgDim == 1.0)
                return cloSaving;

            // Worked example: noClo 300, clo 200, avgDim 0.5 and kc02 0.5 give (300 - 100) * 0.5 =
            // 100.
            double saving = (noCloConsumption - cloConsumption * avgDim) * kc02;
            return (ushort) Math.Round(saving); 
        }

        /// <summary>
        /// The power consumption without CLO
        /// </summary>
        public ushort NoCloConsumption
        {
            get { return noCloConsumption; }
            set { noCloConsumption = value; }
        }

        /// <summary>
        /// The total power konsump
        /// </summary>
        public ushort CloConsumption
        {
            get { return cloConsumption; }
            set { cloConsumption = value; }
        }

        /// <summary>
        /// The Evvanix product code or empty if it's an standard LED
        /// </summary>
        public  string EvvanixProductCode
        {
            get { return evvanixProductCode; }
            set { evvanixProductCode = value; }
        }

        /// <summary>
        /// The Ralrotix product code or empty
        /// </summary>
        public string ralroTixProductCode
        {
            get { return ralrotixProductCode; }
            set { ralrotixProductCode = value; }
        }

        /// <summary>
        /// The product line ID
        /// </summary>
        public ushort ProductLineID
        {
            get { return productLineID; }
            set { productLineID = value; }
        }

        /// <summary>
        /// The optic ID
        /// </summary>
        public byte OpticID
        {
            get { return opticID; }
            set { opticID = value; }
        }

        /// <summary>
        /// The average power
        /// </summary>
        public byte AvgPower
        {
            get { return avgPower; }
            set { avgPower = value; }
        }

        public ushort CloSaving
        {
            get { return cloSaving; }
            set { cloSaving = value; }
        }

        public DateTime Timestamp
        {
            get { return timestamp; }
            set { timestamp = value; }
        }
        #endregion
        /// <summary>
        /// CloOutData constructor
        /// </summary>
        public CloOutData()
        {
            // Every instance starts with 30 default-valued year slots. Timestamp is the creation
            // time, so two new instances normally compare unequal.
            yearData = new CloYearData[ABSOLUTE_MAX_YEARS];
            timestamp = DateTime.Now;
        }

        #region IDeepCloneable Members

        public object ShallowClone()
        {
            CloOutData data = new CloOutData();

            data.NoCloConsumption = noCloConsumption;
            data.CloConsumption = cloConsumption;
            data.ralroTixProductCode = ralrotixProductCode;
            data.EvvanixProductCode = evvanixProductCode;
            data.ProductLineID = productLineID;
            data.OpticID = opticID;
            data.AvgPower = avgPower;
            data.CloSaving = cloSaving;
            data.Timestamp = timestamp;
            data.KC02 = kc02;
            // The year array is shared with the source, so changes through either instance are
            // visible in both.
            data.YearData = yearData;
            return data;
        }

        public object DeepClone()
        {
            CloOutData data = new CloOutData();

            data.NoCloConsumption = noCloConsumption;
            data.CloConsumption = cloConsumption;
            data.ralroTixProductCode = ralrotixProductCode;
            data.EvvanixProductCode = evvanixProductCode;
            data.ProductLineID = productLineID;
            data.OpticID = opticID;
            data.AvgPower = avgPower;
            data.CloSaving = cloSaving;
            data.Timestamp = timestamp;
            data.KC02 = kc02;
            // CloYearData is a struct, so Array.Clone copies the values themselves and the clone
            // is fully independent.
            data.YearData = (CloYearData[])yearData.Clone();
            return data;
        }
        #endregion
    }

    /// <summary>
    /// Struct that represent a singular data for the CLO computation
    /// </summary>
    [Serializable]
    public struct CloYearData
    {
        #region Var
        
        public ushort Current;
        public double Temperature;
        public double KFlux;
        public int YearHours;
        public double Power;
        public double SystemEfficiency;
        public double SupplyPower;
        public double SupplyEfficiency;
        public double NetworkPower;
        public double Consumption;
        public double SumPower;
        public double SumConsumption;
        #endregion
        #region Operator

        public static bool operator ==(CloYearData cyd1, CloYearData cyd2)
        {
            // All twelve fields are compared, and doubles use exact equality, so results from
            // different calculations can differ in the last bit and compare unequal.
            if (
                cyd1.Current != cyd2.Current || cyd1.Temperature != cyd2.Temperature ||
                cyd1.KFlux != cyd2.KFlux || cyd1.YearHours != cyd2.YearHours ||
                cyd1.Power != cyd2.Power || cyd1.SystemEfficiency != cyd2.SystemEfficiency ||
                cyd1.SupplyPower != cyd2.SupplyPower || cyd1.SupplyEfficiency != cyd2.SupplyEfficiency ||
                cyd1.NetworkPower != cyd2.NetworkPower || cyd1.Consumption != cyd2.Consumption ||
                cyd1.SumPower != cyd2.SumPower || cyd1.SumConsumption != cyd2.SumConsumption
                )
                return false;
            return true;
        }

        public static bool operator !=(CloYearData cyd1, CloYearData cyd2)
        {
            return !(cyd1 == cyd2);
        }

        public override bool Equals(object obj)
        {
                return obj is CloYearData && this == (CloYearData)obj;
        }

        public override int GetHashCode()
        {
            return base.GetHashCode();
        }
        #endregion
    }

    /// <summary>
    /// The class rappresent the ralroTix CLO output data configuration for a product line
    /// </summary>
    [Serializable]
    public class CloConfiguration : IDeepCloneable
    {
        #region Var
        /// <summary>
        /// The output data for each flux (if the configuration has flux equal
        /// to zero, it's a valid configuration)
        /// </summary>
        private CloOutData[] data;
        /// <summary>
        /// Hours of working per day
        /// </summary>
        private byte hDay;
        /// <summary>
        /// The product line ID
        /// </summary>
        private ushort productLineID;
        /// <summary>
        /// Do we dim the light?
        /// </summary>
        private bool dimmeration;
        /// <summary>
        /// the output luminous flux
        /// </summary>
        private ushort flux;
        /// <summary>
        /// The optic ID
        /// </summary>
        private byte opticID;
        /// <summary>
        /// The color temperature
        /// </summary>
        private int tColor;
        /// <summary>
        /// The Ta
        /// </summary>
        private sbyte tAmb;
        /// <summary>
        /// The maximum year number
        /// </summary>
        private byte yearMax;
        /// <summary>
        /// The TColor factor
        /// </summary>
        public const int TCOLOR_FACTOR = 100;
        /// <summary>
        /// The max size for the project name
        /// </summary>
        public const int PROJECT_NAME_MAX_SIZE = 15;
        /// <summary>
        /// The maintenance factor constant value
        /// </summary>
        public const float LLMF_VALUE = 1.0f;
        /// <summary>
        /// The survival factor constant value
        /// </summary>
        public const float LSF_VALUE = 0.99f;
        /// <summary>
        /// The default enec flag value
        /// </summary>
        public const bool DEFAULT_ENEC_VALUE = true;

        /// <summary>
        /// Our maintenance factors (LLMF, LMF and LSF)
        /// </summary>
        private byte[] maintenanceFact;
        /// <summary>
        /// The number maintance factors in the configuration struct
        /// </summary>
        private const int NUM_VARIABLE_MAINTENANCE_FACTORS = 3;
        /// <summary>
        /// The struct index for the LLMF
        /// </summary>
        private const int LLMF_INDEX = 0;
        /// <summary>
        /// The struct index for the LMF
        /// </summary>
        private const int LMF_INDEX = 1;
        /// <summary>
        /// The struct index for the LSF
        /// </summary>
        private const int LSF_INDEX = 2;
        /// <summary>
        /// The decimal factor
        /// </summary>
        private const float DECIMAL_FACTOR = 100.0f;
        /// <summary>
        /// The DB version
        /// </summary>
        private Version dbVersion;
        /// <summary>
        /// Do we must communicate with Evvanix Electronic, of we will be use the 230V output
        /// </summary>
        private bool enec;
        /// <summary>
        /// Are we a product created by Evvanix?
        /// </summary>
        private bool evvanix;
        /// <summary>
        /// Are we a CPI product
        /// </summary>
        private bool cpi;
        /// <summary>
        /// Our product code
        /// </summary>
        private string productCode;
        /// <summary>
        /// The Evvanix product code
        /// </summary>
        private string evvanixProductCode;
        /// <summary>
        /// The user defined project name
        /// </summary>
        private string projectName;
        /// <summary>
        /// Do we view FixedHW/Led economic values
        /// </summary>
        private bool economic;
        /// <summary>
        /// The Led life time in hours
        /// </summary>
        private int ledLifeTime;
        #endregion
    
        #region Property
        /// <summary>
        /// Our CPI flag
        /// </summary>
        public bool CPI
        {
            get { return cpi; }
            set { cpi = value; }
        }

        /// <summary>
        /// Our Led life time in hours
        /// </summary>
        public int LedLifeTime {
            get { return ledLifeTime; }
            set { ledLifeTime = value; }
        }
 
        public bool Evvanix {
            get { return evvanix; }
            set { evvanix = value; }
        }

        public CloOutData[] OutputData
        {
            get { return data; }
            set { data = value; }
        }

        public bool Economic
        {
            get { return economic; }
            set { economic = value; }
        }

        public string ProductCode
        {
            get { return productCode; }
            set { productCode = value; }
        }

        public string ProjectName
        {
            get { return projectName; }
            set { projectName = value; }
        }

        public string EvvanixProductCode
        {
            get { return evvanixProductCode; }
            set { evvanixProductCode = value; }
        }

        public bool Enec
        {
          get { return enec; }
          set { enec = value; }
        }

        public byte HDay
        {
            get { return hDay; }
            set { hDay = value; }
        }

        public Version DbVersion
        {
            // Clones on both get and set, so no caller can change the stored Version instance.
            // A configuration whose version was never set holds and returns null.
            get { return (Version)dbVersion?.Clone(); }
            set { dbVersion = (Version)value?.Clone(); }
        }

        public ushort ProductLineID
        {
            get { return productLineID; }
            set { productLineID = value; }
        }

        public bool Dimmeration
        {
            get { return dimmeration; }
            set { dimmeration = value; }
        }

        public ushort Flux
        {
            get { return flux; }
            set { flux = value; }
        }

        public byte OpticID
        {
            get { return opticID; }
            set { opticID = value; }
        }

        public int TColor
        {
            get { return tColor; }
            set { tColor = value; }
        }

        public sbyte TAmb
        {
            get { return tAmb; }
            set { tAmb = value; }
        }

        public byte YearMax
        {
            get { return yearMax; }
            set { yearMax = value; }
        }

        /// <summary>
        /// The ralroTix survival factor (it isn't variable)
        /// </summary>
        public double LSF
        {
            // The factors are stored as bytes in hundredths. For example, byte 99 reads as 0.99.
            get { return maintenanceFact[LSF_INDEX] / DECIMAL_FACTOR; }
        }

        /// <summary>
        /// The LEDs maintenance factor
        /// </summary>
        public double LMF
        {
            get { return maintenanceFact[LMF_INDEX] / (double)DECIMAL_FACTOR; }
            // The value is rounded to hundredths before storing. For example, 0.854 is stored as
            // 85 and reads back as 0.85.
            set { maintenanceFact[LMF_INDEX] = (byte)Math.Round(value * DECIMAL_FACTOR); }
        }

        /// <summary>
        /// The LEDs maintenance factor (it isn't variable)
        /// </summary>
        public double LLMF
        {
            get { return (maintenanceFact[LLMF_INDEX] / (double)DECIMAL_FACTOR); }
            set { maintenanceFact[LLMF_INDEX] = (byte)Math.Round(value * DECIMAL_FACTOR); }
        }

        public byte ByteLSF
        {
            get { return maintenanceFact[LSF_INDEX]; }
            set { maintenanceFact[LSF_INDEX] = value; }
        }

        public byte ByteLMF
        {
            get { return maintenanceFact[LMF_INDEX]; }
            set { maintenanceFact[LMF_INDEX] = value; }
        }

        public byte ByteLLMF
        {
            get { return maintenanceFact[LLMF_INDEX]; }
            set { maintenanceFact[LLMF_INDEX] = value; }
        }

        /// <summary>
        /// The total maintenance factor
        /// </summary>
        /// <returns>the total maintenance factor</returns>
        public double MF
        {
            // Worked example: LLMF 1.00 * LSF 0.99 * LMF 0.90 = 0.891.
            get { return LLMF * LSF * LMF; }
        }

        public bool IsEmpty
        {
            get {
                // A zero flux marks the configuration as empty.
                if (flux == 0)
                    return true;

                return false;
            }
        }
        #endregion
    
        private void Init()
        {
            maintenanceFact = new byte[NUM_VARIABLE_MAINTENANCE_FACTORS];
            // TCOLOR_FACTOR (100) stored as hundredths gives an LLMF of 1.00, and 99 gives an LSF
            // of 0.99. These match LLMF_VALUE and LSF_VALUE.
            maintenanceFact[LLMF_INDEX] = TCOLOR_FACTOR;
            maintenanceFact[LSF_INDEX] = 99;
            // -1 marks the LED life time as not yet set. The LMF byte starts at 0, so MF is 0
            // until LMF is assigned.
            ledLifeTime = -1;
            data = null;
            enec = DEFAULT_ENEC_VALUE;
            cpi = false;
        }

        public CloConfiguration(Version dbVersion)
        {
            Init();
            DbVersion = dbVersion;
        }

        public CloConfiguration()
        {
            Init();
        }

        #region IDeepCloneable Members

        public object DeepClone()
        {
            CloConfiguration conf = new CloConfiguration();

            // Only Major and Minor are carried into the copy; build and revision are dropped.
            conf.DbVersion = dbVersion == null ? null : new Version(dbVersion.Major, dbVersion.Minor);
            // The output data array and its elements are cloned, so the copy shares no CloOutData
            // with the source.
            conf.OutputData = (CloOutData[]) GenericUtils.ArrayDeepClone(data);
            conf.HDay = hDay;
            conf.ProductLineID = productLineID;
            conf.Dimmeration = dimmeration;
            conf.ProjectName = projectName;
            conf.Flux = flux;
            conf.OpticID = opticID;
            conf.TColor = tColor;
            conf.TAmb = tAmb;
            conf.YearMax = yearMax;
            // LMF and LLMF are copied through the double properties, so they round-trip via
            // hundredths to the same byte values; LSF, read-only as a double, goes by its byte.
            conf.LMF = LMF;
            conf.LLMF = LLMF;
            conf.ByteLSF = ByteLSF;
            conf.Enec = enec;
            conf.CPI = cpi;
            conf.Evvanix = evvanix;
            conf.ProductCode = productCode;
            conf.EvvanixProductCode = evvanixProductCode;
            conf.Economic = economic;
            conf.LedLifeTime = ledLifeTime;
            return conf;
        }

        public object ShallowClone()
        {
            CloConfiguration conf = new CloConfiguration();

            // The DbVersion setter clones the Version even in the shallow copy. OutputData,
            // however, stays shared with the source.
            conf.DbVersion = dbVersion;
            conf.OutputData = data;
            conf.HDay = hDay;
            conf.ProductLineID = productLineID;
            conf.Dimmeration = dimmeration;
            conf.ProjectName = projectName;
            conf.Flux = flux;
            conf.OpticID = opticID;
            conf.TColor = tColor;
            conf.TAmb = tAmb;
            conf.YearMax = yearMax;
            conf.LMF = LMF;
            conf.LLMF = LLMF;
            conf.ByteLSF = ByteLSF;
            conf.Enec = enec;
            conf.Evvanix = evvanix;
            conf.CPI = cpi;
            conf.ProductCode = productCode;
            conf.EvvanixProductCode = evvanixProductCode;
            conf.Economic = economic;
            conf.LedLifeTime = ledLifeTime;
            return conf;
        }
        #endregion
    }
}
