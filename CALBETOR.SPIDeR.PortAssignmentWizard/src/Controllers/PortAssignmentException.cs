using System;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Controllers
{
    /// <summary>
    /// An exception type for the Port Assignment Wizard. Base type for all port assignment wizard exceptions.
    /// </summary>
    [Serializable]
    public abstract class PortAssignmentException : Exception
    {
        /// <summary>
        /// Because the class is abstract, these constructors run only through derived port
        /// assignment exceptions.
        /// </summary>
        public PortAssignmentException()
        {
        }

        public PortAssignmentException(string message)
            : base(message)
        {
        }

        /// <summary>
        /// Keeps the original failure available as InnerException.
        /// </summary>
        public PortAssignmentException(string message, Exception innerException)
            : base(message, innerException)
        {
        }
    }
}
