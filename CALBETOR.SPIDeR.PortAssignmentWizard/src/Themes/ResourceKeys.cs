/*
 * Defines the string constants that name theme resources, plus a debug-only check that no two of
 * these constants share a value. The check reflects over the class's public fields, treats only
 * const strings as keys, and records each value with the name of the first field that held it. A
 * repeated value triggers Debug.Fail, which names both fields. Because the method is marked
 * Conditional on DEBUG, calls to it are dropped from builds without that symbol.
 */
using System.Diagnostics;
using System.Collections.Generic;
using System.Resources;
using System.Reflection;

namespace CALBETOR.SPIDeR.PortAssignmentWizard.Themes
{
    /// <summary>
    /// A static class containing the names of the resource keys defined in the themes.
    /// </summary>
    internal static class ResourceKeys
    {
        /// <summary>
        /// Each value is the lookup key for a theme resource, so two constants sharing one value
        /// would resolve to the same resource.
        /// </summary>
        public const string HorizontalGridSplitterStyle = "HorizontalGridSplitterStyleKey";

        public const string VerticalGridSplitterStyle = "VerticalGridSplitterStyleKey";

        public const string MainWindowStyle = "MainWindowStyleKey";

        public const string DialogWindowStyle = "DialogWindowStyleKey";

        public const string MessageDialogButtonStyle = "MessageDialogButtonStyleKey";

        public const string MainMenuButtonStyle = "MainMenuButtonStyleKey";

        public const string WizardPageTitleLabelStyle = "WizardPageTitleLabelStyleKey";

        public const string WizardPageHeaderedContentControlStyle = "WizardPageHeaderedContentControlStyleKey";

        public const string WizardPageTextStyle = "WizardPageTextStyleKey";

        public const string WizardPageErrorTextStyle = "WizardPageErrorTextStyleKey";

        public const string WizardPageButtonStyle = "WizardPageButtonStyleKey";

        public const string WizardPageButtonGridStyle = "WizardPageButtonGridStyleKey";

        public const string WizardErrorContentControlStyle = "WizardErrorContentControlStyleKey";

        public const string WizardDistanceUpDownStyle = "WizardDistanceUpDownStyle";

        public const string BusyIndicatorProgressBarStyle = "BusyIndicatorProgressBarStyleKey";

        public const string SeparatorStyle = "SeparatorStyleKey";

        public const string DiagnosticsOptionLabelStyle = "DiagnosticsOptionLabelStyleKey";

        public const string CALBETORLogoControlTemplate = "CALBETORLogoControlTemplateKey";

        /// <summary>
        /// Checks resource keys for collisions.
        /// </summary>  
        [Conditional(@"DEBUG")]
        public static void AssertResourceKeysAreValid()
        {
            // Maps each key value to the name of the first field seen holding it.
            var keys = new Dictionary<string, string>();

            // GetFields with no arguments returns only public fields, so a non-public constant
            // would never be checked.
            foreach (FieldInfo field in typeof(ResourceKeys).GetFields())
            {
                // IsLiteral selects const fields, which leaves static readonly strings out.
                if (field.IsLiteral && field.FieldType == typeof(string))
                {
                    // Const fields are static, so null is passed as the instance.
                    string key = field.GetValue(null) as string;

                    // A const string declared as null is skipped, because Dictionary keys cannot
                    // be null.
                    if (key == null)
                    {
                        continue;
                    }

                    // For example, if two fields both held "MainWindowStyleKey", the second one
                    // reached would take the else branch.
                    if (!keys.ContainsKey(key))
                    {
                        keys.Add(key, field.Name);
                    }
                    else
                    {
                        // The loop keeps going after Debug.Fail, so later duplicates are reported
                        // as well.
                        Debug.Fail(string.Format(@"Two resource keys, {0} and {1}, both point to the resource key {2}. 
                                                 Please fix this issue before publishing.", 
                                                 field.Name, 
                                                 keys[key], 
                                                 key));
                    }
                }
            }
        }
    }
}
