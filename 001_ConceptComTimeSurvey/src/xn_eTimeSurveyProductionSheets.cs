/*
 * Thirteen time survey sheet kinds under a fixed COM GUID, numbered implicitly from ePresence as 0
 * to eProductionSheetNestingWorkShear as 12, so inserting or reordering members changes the values
 * COM clients see.
 */
using System;
using System.Runtime.InteropServices;
namespace ConceptComTimeSurvey
{
    [Guid("F0F7BF66-58E8-4EC1-A7AA-C4C73622A066")]
    public enum xn_eTimeSurveyProductionSheets
    {
        ePresence,
        eProductionSheetProcessSheet,
        eProductionSheetProcessGroup,
        eProductionSheetProductionOrder,
        eProductionSheetNesting,
        eProductionSheetWork,
        eProductionSheetWorkTest,
        eProductionSheetProdActivity,
        eProductionSheetNestingWork,
        eProductionSheetNestingPipe,
        eProductionSheetNestingWorkPipe,
        eProductionSheetNestingShear,
        eProductionSheetNestingWorkShear
    }
}
