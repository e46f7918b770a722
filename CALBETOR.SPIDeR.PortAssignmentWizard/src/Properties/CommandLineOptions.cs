/*
 * Holds the parsed command-line switches; -d sets EnableDiagnostics, which defaults to false.
 */
using System.CodeDom.Compiler;
using CommandLine;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Properties {
    public class CommandLineOptions {
        [Option('d', "", DefaultValue = false, Required = false)]
        public bool EnableDiagnostics { get; set; }
    }
}
