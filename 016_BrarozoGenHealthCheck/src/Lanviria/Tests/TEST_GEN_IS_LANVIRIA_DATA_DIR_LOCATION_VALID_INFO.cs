/*
 * Describes the data-directory location test. It gives the test a name, an Id built from that
 * name, and a text table keyed by the GAI_ status codes and by DIR_NOT_FOUND_WITH_CS. That last
 * message takes two placeholders, {0} and {1}. The extra codes are negative numbers declared at
 * the end of the class.
 */
using System.Collections.Generic;
using System.ComponentModel.Composition;
using Brarozo.GenHealthCheck.Framework;
using Brarozo.GenHealthCheck.SingleTests;
using Brarozo.GenHealthCheck.Tests;
using Brarozo.IfxLite;
using Brarozo.IfxLite.Error;
using Brarozo.Lanviria;
using Brarozo.Lanviria.Framework;

namespace Brarozo.GenHealthCheck.Lanviria.Tests {
    public class TEST_GEN_IS_LANVIRIA_DATA_DIR_LOCATION_VALID_INFO : TestInfoBase {
        public const string NAME = "TEST_GEN_IS_LANVIRIA_DATA_DIR_LOCATION_VALID";
        public static ITestId Id {
            // A new TestId is created on each read, built from NAME.
            get { return new TestId(NAME); }
        }

        public override void LoadTextDictionary() {
            // Each call replaces base.Texts with a fresh dictionary.
            base.Texts = new Dictionary<int, string>() {
                {GAI_ERROR, "Is the data directory valid" },
                {GAI_SUCCESS, "The data directory must be in a valid location"},            //GAI_SUCCESS
                {GAI_INFORMATION, "The data directory must be in a valid location"},		//GAI_INFORMATION  
                {GAI_FAILURE, "The data directory must be in a valid location"},			//GAI_FAILURE     
                { DIR_NOT_FOUND_WITH_CS, @"The path for the {0} [{1}] could not be located. Please check that the path exists and that you have permission to access it.

Please contact customer support for assistance."},
            };
        }

        /// <summary>
        /// These two are mutable static fields, while DIR_NOT_FOUND_WITH_CS is a compile-time
        /// constant.
        /// </summary>
        public static int MAPPING_HACK_APPLIED = -2000;
        public static int NO_REBOOT = -2001;
        public const int DIR_NOT_FOUND_WITH_CS = -2002;
    }
}
