/*
 * Holds the data model for a rule checker: each BPARule is a mutable record of one check,
 * describing what to inspect and its expected and actual values as strings. BPARuleSet groups such
 * rules under one target platform. ENUMS supplies the rule kinds, platforms and service states
 * these records use. No logic lives here; the classes are plain storage with pass-through
 * properties.
 */
using System.Collections.Generic;

namespace BPA.Types
{
    /// <summary>
    /// Every property reads and writes its backing field directly, with no validation. A new
    /// instance has null strings and false flags. Each enum field starts at its first member,
    /// because enums default to zero: type is RegistryDword, ServiceStartMode is Auto and
    /// ServiceStatus is running.
    /// </summary>
    public class BPARule
    {
        private string _Name;
        private string _UUID;
        private string _Description;
        private ENUMS.BPARuleType _type;
        private string _Path;
        private string _iniSection;
        private ENUMS.ServiceStartup _ServiceStartMode;
        private ENUMS.ServiceStatus _ServiceStatus;
        private string _ItemName;
        private string _ExpectedValue;
        private string _ActualValue;
        private bool _canbefixed;
        private bool _ScheduledTaskState;
        private string _extendeddetails;

        public string Name { get { return _Name; } set { _Name = value; } }
        public string UUID { get { return _UUID; } set { _UUID = value; } }
        public string Description { get { return _Description; } set { _Description = value; } }
        public ENUMS.BPARuleType type { get { return _type; } set { _type = value; } }
        public string Path { get { return _Path; } set { _Path = value; } }
        public string iniSection { get { return _iniSection; } set { _iniSection = value; } }
        public ENUMS.ServiceStartup ServiceStartMode { get { return _ServiceStartMode; } set { _ServiceStartMode = value; } }
        public ENUMS.ServiceStatus ServiceStatus { get { return _ServiceStatus; } set { _ServiceStatus = value; } }
        public string ItemName { get { return _ItemName; } set { _ItemName = value; } }
        public string ExpectedValue { get { return _ExpectedValue; } set { _ExpectedValue = value; } }
        public string ActualValue { get { return _ActualValue; } set { _ActualValue = value; } }
        public bool canbefixed { get { return _canbefixed; } set { _canbefixed = value; } }
        public bool ScheduledTaskState { get { return _ScheduledTaskState; } set { _ScheduledTaskState = value; } }
        public string extendeddetails { get { return _extendeddetails; } set { _extendeddetails = value; } }

    }
    /// <summary>
    /// Acts only as a container, so code refers to the enums as ENUMS.BPARuleType,
    /// ENUMS.ServiceStatus and so on.
    /// </summary>
    public class ENUMS
    {
        public enum BPAPlatformType
        {
            /// <summary>
            /// Members have no explicit values, so they number from zero in declared order.
            /// Windows7 is 0 and is the platform of any set whose platform was never assigned.
            /// </summary>
            Windows7,
            Windows8,
            Server2008,
            Server2012
        }
        public enum BPARuleType
        {
            RegistryDword,
            RegistryString,
            RegistryExpandableString,
            File,
            Service,
            INISetting,
            ScheduledTask
        }
        public enum ServiceStartup
        {
            Auto,
            AutoDelay,
            Manual,
            Disabled
        }
        public enum ServiceStatus
        {
            running,
            stopped
        }
    }
    public class BPARuleSet
    {
        private ENUMS.BPAPlatformType _platform;
        private List<BPARule> _RuleSet;

        public ENUMS.BPAPlatformType platform
        {
            get { return _platform; }
            set { _platform = value; }
        }

        public List<BPARule> RuleSet
        {
            get { return _RuleSet; }
            set { _RuleSet = value; }
        }
        /// <summary>
        /// Creating the list here lets callers Add rules to a fresh set at once, though the RuleSet
        /// setter can still replace the list with null.
        /// </summary>
        public BPARuleSet()
        {
            RuleSet = new List<BPARule>();
        }
    }
}
