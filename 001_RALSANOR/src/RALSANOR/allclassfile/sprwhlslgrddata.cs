namespace RALSANOR.allclassfile
{
    /// <summary>
    /// Class representing spares grid data
    /// </summary>
    public class sprwhlslgrddata
    {
        /// <summary>
        /// Item number
        /// </summary>
        private string itmnoValue;

        /// <summary>
        /// Spares number
        /// </summary>
        private string sprnoValue;

        /// <summary>
        /// Brand name
        /// </summary>
        private string brndnmValue;

        /// <summary>
        /// No validation runs on any field here, so every value stays null until its property is
        /// set, and empty or whitespace strings are kept as given.
        /// </summary>
        private string modelgValue;

        /// <summary>
        /// Size of the item
        /// </summary>
        private string sizeValue;

        /// <summary>
        /// Unit of measurement
        /// </summary>
        private string unitValue;

        private string atrnmvlValue;

        /// <summary>
        /// Spares status
        /// </summary>
        private string sprstatsValue;

        private string grmrkValue;

        private string coreprdValue;

        private string gsrnoValue;

        /// <summary>
        /// Serial number
        /// </summary>
        private string srnoValue;

        private string krsprnoValue;

        /// <summary>
        /// Sales code
        /// </summary>
        private string slscdeValue;

        /// <summary>
        /// Spares sub-status
        /// </summary>
        private string sprsbstatsValue;

        private string atrvlValue;

        /// <summary>
        /// Remark
        /// </summary>
        private string rmrkValue;

 
        /// <summary>
        /// Gets or sets the item number
        /// </summary>
        public string itmno
        {
            // Returns the stored field as is, so callers must handle null for a row whose item
            // number was never assigned.
            get
            {
                return this.itmnoValue;
            }
            // Stores the value unchanged; no trimming, length check or null check is applied, so
            // duplicates across rows are not detected here.
            set
            {
                this.itmnoValue = value;
            }
        }

        /// <summary>
        /// Gets or sets the spares number
        /// </summary>
        public string sprno
        {
            get
            {
                return this.sprnoValue;
            }
            set
            {
                this.sprnoValue = value;
            }
        }

        /// <summary>
        /// Gets or sets the brand name
        /// </summary>
        public string brndnm
        {
            get
            {
                return this.brndnmValue;
            }
            set
            {
                this.brndnmValue = value;
            }
        }

        /// <summary>
        /// Plain pass-through to modelgValue with no conversion in either direction.
        /// </summary>
        public string modelg
        {
            get
            {
                return this.modelgValue;
            }
            set
            {
                this.modelgValue = value;
            }
        }

        /// <summary>
        /// Gets or sets the size of the item
        /// </summary>
        public string size
        {
            get
            {
                return this.sizeValue;
            }
            set
            {
                this.sizeValue = value;
            }
        }

        /// <summary>
        /// Gets or sets the unit of measurement
        /// </summary>
        public string unit
        {
            get
            {
                return this.unitValue;
            }
            set
            {
                this.unitValue = value;
            }
        }

        /// <summary>
        /// Kept separate from atrvl; the two are backed by different fields, and setting one never
        /// changes the other.
        /// </summary>
        public string atrnmvl
        {
            get
            {
                return this.atrnmvlValue;
            }
            set
            {
                this.atrnmvlValue = value;
            }
        }

        /// <summary>
        /// Gets or sets the spares status
        /// </summary>
        public string sprstats
        {
            get
            {
                return this.sprstatsValue;
            }
            set
            {
                this.sprstatsValue = value;
            }
        }

        public string grmrk
        {
            get
            {
                return this.grmrkValue;
            }
            set
            {
                this.grmrkValue = value;
            }
        }

        /// <summary>
        /// Held as a string like every other member, so any numeric or date meaning must be parsed
        /// by the caller.
        /// </summary>
        public string coreprd
        {
            get
            {
                return this.coreprdValue;
            }
            set
            {
                this.coreprdValue = value;
            }
        }

        /// <summary>
        /// Distinct from srno; each has its own backing field and neither is derived from the
        /// other.
        /// </summary>
        public string gsrno
        {
            get
            {
                return this.gsrnoValue;
            }
            set
            {
                this.gsrnoValue = value;
            }
        }

        /// <summary>
        /// Gets or sets the serial number
        /// </summary>
        public string srno
        {
            get
            {
                return this.srnoValue;
            }
            set
            {
                this.srnoValue = value;
            }
        }

        /// <summary>
        /// Stored independently of sprno; no link between the two values is kept here.
        /// </summary>
        public string krsprno
        {
            get
            {
                return this.krsprnoValue;
            }
            set
            {
                this.krsprnoValue = value;
            }
        }

        /// <summary>
        /// Gets or sets the sales code
        /// </summary>
        public string slscde
        {
            get
            {
                return this.slscdeValue;
            }
            set
            {
                this.slscdeValue = value;
            }
        }

        /// <summary>
        /// Gets or sets the spares sub-status
        /// </summary>
        public string sprsbstats
        {
            get
            {
                return this.sprsbstatsValue;
            }
            set
            {
                this.sprsbstatsValue = value;
            }
        }

        /// <summary>
        /// Pass-through to atrvlValue; null is accepted and returned unchanged.
        /// </summary>
        public string atrvl
        {
            get
            {
                return this.atrvlValue;
            }
            set
            {
                this.atrvlValue = value;
            }
        }

        /// <summary>
        /// Gets or sets the remark
        /// </summary>
        public string rmrk
        {
            get
            {
                return this.rmrkValue;
            }
            // Last setter of the class; the remark is stored verbatim, including line breaks or
            // empty text.
            set
            {
                this.rmrkValue = value;
            }
        }
    }
}
