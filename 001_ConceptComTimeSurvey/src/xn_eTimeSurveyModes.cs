/*
 * Four time survey modes under a fixed COM GUID, numbered implicitly 0 to 3 in declaration order.
 */
using System;
using System.Runtime.InteropServices;
namespace ConceptComTimeSurvey
{
    [Guid("C93905AD-FEEF-4B30-B43F-F04CF1B84279")]
    public enum xn_eTimeSurveyModes
    {
        eSurveyModeProduction,
        eSurveyModePresence,
        eSurveyModeOperations,
        eSurveyModeTimes
    }
}
