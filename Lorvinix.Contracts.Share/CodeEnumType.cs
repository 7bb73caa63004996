namespace Lorvinix.Contracts.Share
{
    /// <summary>
    /// 结果分枝完成后的下一个步骤
    /// </summary>
    public enum EMNextStep
    {
        /// <summary>
        /// Values in these enums are distinct powers of two (1, 2, 4), and none of them is 0. An
        /// uninitialised field of any of these enum types therefore equals no named member.
        /// </summary>
        nextEnd = 0x00000001,
        nextContinue = 0x00000002,
        nextRetry = 0x00000004,
    }


    /// <summary>
    /// 功能执行后成功 和 失败 二元结果
    /// </summary>
    public enum EMYesNo
    {

        /// <summary>
        /// The three members are single bits, so each is distinct when the value is stored in the
        /// int mResult of IFunctionResult.
        /// </summary>
        resultYes = 0x00000001,
        resultNo = 0x00000002,
        resultUnknown = 0x00000004,

    }


    /// <summary>
    /// 成功失败分支二元结果
    /// </summary>
    public enum EMSuccessFail
    {

        /// <summary>
        /// The value 4, not 0, marks "did nothing". A zero mResult matches none of the three
        /// states.
        /// </summary>
        resultSuccess = 0x00000001,

        resultFail = 0x00000002,

        resultDoNothing = 0x00000004,

        // The names the licence check (032_Lorvinix, DalnoLix/SNControler.vb) calls the same results by.
        success = resultSuccess,
        fail = resultFail,
    }

    /// <summary>
    /// OK 和 Cancel 定义，用于OKCancelResult
    /// </summary>
    public enum EMOKCancel
    {
        /// <summary>
        /// The value 4 marks the undecided state, to match EMYesNo.resultUnknown.
        /// </summary>
        resultOK = 0x00000001,
        resultCancel = 0x00000002,
        resultUnknown = 0x00000004,
    }


    /// <summary>
    /// 空结果默认的输出
    /// </summary>
    public enum EMNothingAs
    {
        /// <summary>
        /// Chooses how an undecided result is treated by resultNext. With emIgnore, neither handler
        /// runs.
        /// </summary>
        emTrue = 0x00000001,
        emFalse = 0x00000002,
        emIgnore = 0x00000004,
    }

    /// <summary>
    /// 功能结果最终执行状态
    /// </summary>
    public enum EMEndContinue
    {
        /// <summary>
        /// Uses the same 1, 2 and 4 values as EMNextStep, so the two enums line up member for
        /// member.
        /// </summary>
        resultEnd = 0x00000001,
        resultContinue = 0x00000002,
        resultRetry = 0x00000004
    }
}
