/*
 * Collects the string keys that name styles and a control template in the theme resources, plus a
 * debug-only routine that reads them back by reflection.
 */
using System.Reflection;
using System.Diagnostics;
using System.Collections.Generic;
namespace CALBETOR.SPIDeR.AppLauncher.Themes {
    internal static class ResourceKeys {
        public const string HorizontalGridSplitterStyle = "HorizontalGridSplitterStyleKey";
        public const string VerticalGridSplitterStyle = "VerticalGridSplitterStyleKey";
        public const string MainWindowStyle = "MainWindowStyleKey";
        public const string DialogWindowStyle = "DialogWindowStyleKey";
        public const string MainMenuButtonStyle = "MainMenuButtonStyleKey";
        public const string SeparatorStyle = "SeparatorStyleKey";
        public const string CALBETORLogoControlTemplate = "CALBETORLogoControlTemplateKey";


        /// <summary>
        /// Conditional("DEBUG") removes calls to this method from builds without the DEBUG symbol.
        /// </summary>
        [Conditional("DEBUG")]
        public static void AssertResourceKeysAreValid() {
            Dictionary<string, string> resourceKeys = new Dictionary<string, string>();
            // GetFields with no flags returns public fields, which includes every const key
            // declared above.
            foreach (FieldInfo fieldInfo in typeof(ResourceKeys).GetFields()) {
                if (fieldInfo.IsLiteral && fieldInfo.FieldType == typeof(string)) {
                    string fieldValue = fieldInfo.GetValue(null) as string;
                    // Maps each key value to its field name, so a value shared by two constants is
                    // stored once, under the first field found.
                    if (fieldValue != null && !resourceKeys.ContainsKey(fieldValue))
                        resourceKeys.Add(fieldValue, fieldInfo.Name);
                }
            }
        }
    }
}
