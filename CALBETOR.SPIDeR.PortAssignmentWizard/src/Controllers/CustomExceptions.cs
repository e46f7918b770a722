/*
 * Serializable exception types that all derive from PortAssignmentException and take their message
 * text from the localized Resources class. Every type has a parameterless constructor and one that
 * also takes a causing exception, which is passed on to the base constructor. The only exception
 * that varies its message is the firmware one, which formats the given version into a resource
 * template. Callers can therefore catch PortAssignmentException for any of these, or catch one
 * type to react to one case.
 */
using System;
using CALBETOR.SPIDeR.PortAssignmentWizard.Globalization;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    /// <summary>
    /// Its message is always Resources.NoAPUsFoundExceptionMessage, whichever constructor is used.
    /// </summary>
    [Serializable]
    public class NoAPUsFoundException : PortAssignmentException
    {
        public NoAPUsFoundException()
            : base(Resources.NoAPUsFoundExceptionMessage)
        {
        }

        /// <summary>
        /// Use this overload when wrapping a lower-level failure, so the cause travels with the
        /// localized message.
        /// </summary>
        public NoAPUsFoundException(Exception innerException)
            : base(Resources.NoAPUsFoundExceptionMessage, innerException)
        {

        }
    }

    /// <summary>
    /// The message text is fixed; this type adds no fields of its own.
    /// </summary>
    [Serializable]
    public class APUDisconnectedException : PortAssignmentException
    {
        public APUDisconnectedException()
            : base(Resources.APUDisconnectedExceptionMessage)
        {
        }

        public APUDisconnectedException(Exception innerException)
            : base(Resources.APUDisconnectedExceptionMessage, innerException)
        {

        }
    }

    /// <summary>
    /// Like the others, this type only selects a resource message; it stores no count or device
    /// details.
    /// </summary>
    [Serializable]
    public class TooManyAPUsConnectedException : PortAssignmentException
    {
        public TooManyAPUsConnectedException()
            : base(Resources.TooManyAPUsConnectedExceptionMessage)
        {
        }

        public TooManyAPUsConnectedException(Exception innerException)
            : base(Resources.TooManyAPUsConnectedExceptionMessage, innerException)
        {
        }
    }

    [Serializable]
    public class IncompatibleAPUException : PortAssignmentException
    {
        public IncompatibleAPUException()
            : base(Resources.IncompatibleAPUExceptionMessage)
        {
        }

        public IncompatibleAPUException(Exception innerException)
            : base(Resources.IncompatibleAPUExceptionMessage, innerException)
        {
        }
    }

    /// <summary>
    /// The only type whose message depends on a value: the firmware version given to either
    /// constructor.
    /// </summary>
    [Serializable]
    public class APUFirmwareNotSupportedException : PortAssignmentException
    {
        /// <summary>
        /// The version is not stored in a property; it survives only as text inside the formatted
        /// message.
        /// </summary>
        public APUFirmwareNotSupportedException(Version apuFirmwareVersion)
            : base(GenerateMessage(apuFirmwareVersion))
        {
        }

        public APUFirmwareNotSupportedException(Version apuFirmwareVersion, Exception innerException)
            : base(GenerateMessage(apuFirmwareVersion), innerException)
        {
        }

        /// <summary>
        /// Must be static because it runs inside the base constructor call, before the instance
        /// exists. The resource string is the format template and the version is the single format
        /// argument; a null version formats as empty text.
        /// </summary>
        private static string GenerateMessage(Version apuFirmwareVersion)
        {
            return String.Format(Resources.APUFirmwareNotSupportedError_fwVer, apuFirmwareVersion);
        }
    }

    /// <summary>
    /// Carries Resources.ZoneReorderingNotSupportedExceptionMessage; the inner-exception overload
    /// keeps the original cause.
    /// </summary>
    [Serializable]
    public class ZoneReorderingNotSupportedException : PortAssignmentException
    {
        public ZoneReorderingNotSupportedException()
            : base(Resources.ZoneReorderingNotSupportedExceptionMessage)
        {
        }

        public ZoneReorderingNotSupportedException(Exception innerException)
            : base(Resources.ZoneReorderingNotSupportedExceptionMessage, innerException)
        {

        }
    }
	
	    [Serializable]
    public class UnsupportedDistributionBoxException : PortAssignmentException
    {
        public UnsupportedDistributionBoxException()
            : base(Resources.UnsupportedDistributionBoxExceptionMessage)
        {
        }

        public UnsupportedDistributionBoxException(Exception innerException)
            : base(Resources.UnsupportedDistributionBoxExceptionMessage, innerException)
        {

        }
    }

    [Serializable]
    public class NoZoneFoundException : PortAssignmentException
    {
        public NoZoneFoundException()
            : base(Resources.NoZoneFoundExceptionMessage)
        {
        }

        public NoZoneFoundException(Exception innerException)
            : base(Resources.NoZoneFoundExceptionMessage, innerException)
        {
        }
    }

    [Serializable]
    public class TooManyZonesFoundException : PortAssignmentException
    {
        public TooManyZonesFoundException()
            : base(Resources.TooManyZonesFoundExceptionMessage)
        {
        }

        public TooManyZonesFoundException(Exception innerException)
            : base(Resources.TooManyZonesFoundExceptionMessage, innerException)
        {
        }
    }

    /// <summary>
    /// Each of these final types follows the same two-constructor pattern, differing only in its
    /// resource message.
    /// </summary>
    [Serializable]
    public class IncorrectNumberOfZonesException : PortAssignmentException
    {
        public IncorrectNumberOfZonesException()
            : base(Resources.IncorrectNumberOfZonesExceptionMessage)
        {
        }

        public IncorrectNumberOfZonesException(Exception innerException)
            : base(Resources.IncorrectNumberOfZonesExceptionMessage, innerException)
        {
        }
    }

    [Serializable]
    public class UnableToConfigureAPUException : PortAssignmentException
    {
        public UnableToConfigureAPUException()
            : base(Resources.UnableToConfigureAPUExceptionMessage)
        {
        }

        public UnableToConfigureAPUException(Exception innerException)
            : base(Resources.UnableToConfigureAPUExceptionMessage, innerException)
        {
        }
    }
}
