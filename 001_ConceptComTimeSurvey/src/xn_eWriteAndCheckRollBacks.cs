/*
 * Five rollback options under a fixed COM GUID, numbered from 1, so eRollBackNoTransactions is 5
 * and a default value of 0 matches no member.
 */
using System;
using System.Runtime.InteropServices;
namespace ConceptComTimeSurvey
{
    [Guid("B73C8EC9-EBB2-40B8-9292-4CD93BBCCC06")]
    public enum xn_eWriteAndCheckRollBacks
    {
        eRollBackFalse = 1,
        eRollBackOnError,
        eRollBackAlways,
        eRollBackDontCheck,
        eRollBackNoTransactions
    }
}
