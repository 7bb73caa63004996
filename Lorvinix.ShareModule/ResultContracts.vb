' Gives the six result classes their typed members for the Share contracts. For each contract
' member implemented here there is a private explicit implementation that returns the interface
' type, and most also have a public twin that returns the concrete class. Both twins call the same
' shared helper and differ only in the type argument or in the handler's parameter type. That way
' a chain keeps the caller's static type whether it started from an interface or a class
' reference. State tests such as isTrue() or isFalseOrNothing() are evaluated at the call and
' handed to the helper as a Boolean. Conversions between the families, and between typed and
' untyped forms, go through convertTo with the target class; the YesNo and OKCancel overloads that
' take a value then write it into the new object's mValue.
Imports Lorvinix.Contracts.Share

' The family contracts of Lorvinix.Contracts.Share (ISuccessFailResult, IYesNoResult,
' IOKCancelResult and their (Of TValue) forms) on the result classes. They rest on the common parts
' in FunctionResultBase.Contracts.vb.
Namespace Lorvinix.ShareModule

Partial Public Class SuccessFailResult(Of TValue)
    ''' <summary>
    ''' Private explicit implementation, so it can be called only through an ISuccessFailResult(Of
    ''' TValue) reference. It asks reversal for the interface type, while the public toReversal
    ''' below asks the same helper for the class type. Keeping both on one helper keeps the two
    ''' views of one object in step.
    ''' </summary>
    Private Function ISuccessFailResultT_toReversal() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).toReversal
        Return reversal(Of ISuccessFailResult(Of TValue))()
    End Function
    ''' <summary>
    ''' Overloads hides only an inherited member with this exact signature. The concrete return type
    ''' lets a chain started from a class reference go on into public-only members without a cast.
    ''' </summary>
    Public Overloads Function toReversal() As SuccessFailResult(Of TValue)
        Return reversal(Of SuccessFailResult(Of TValue))()
    End Function
    ''' <summary>
    ''' Returns Me typed as the interface, not a copy, so any later set call made through the
    ''' returned reference changes this same object.
    ''' </summary>
    Private Function ISuccessFailResultT_getSelf() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).getSelf
        Return Me
    End Function
    ''' <summary>
    ''' Unlike getSelf, the object comes from newSelf, so newSelf decides which parts of this
    ''' result, if any, carry over. The type argument only fixes the static type the caller
    ''' receives.
    ''' </summary>
    Private Function ISuccessFailResultT_getNew() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).getNew
        Return newSelf(Of ISuccessFailResult(Of TValue))()
    End Function
    ''' <summary>
    ''' Same newSelf call with the class as the type argument, so the two views differ in return
    ''' type only.
    ''' </summary>
    Public Overloads Function getNew() As SuccessFailResult(Of TValue)
        Return newSelf(Of SuccessFailResult(Of TValue))()
    End Function
    ''' <summary>
    ''' isFalse() is evaluated here, against the state at the moment of the call, and throwWhen
    ''' receives only the resulting Boolean. The choice of which state triggers it lives in this
    ''' line, not in throwWhen.
    ''' </summary>
    Private Function ISuccessFailResultT_throwIfFalse() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).throwIfFalse
        Return throwWhen(Of ISuccessFailResult(Of TValue))(isFalse())
    End Function
    ''' <summary>
    ''' Must pass the same test as the interface version above, or one object would behave
    ''' differently depending on the reference type used to call it.
    ''' </summary>
    Public Overloads Function throwIfFalse() As SuccessFailResult(Of TValue)
        Return throwWhen(Of SuccessFailResult(Of TValue))(isFalse())
    End Function
    ''' <summary>
    ''' Differs from throwIfFalse only in the test handed to throwWhen: isFalseOrNothing() in place
    ''' of isFalse(). What counts as the nothing state is whatever that test reports.
    ''' </summary>
    Private Function ISuccessFailResultT_throwIfFalseOrNothing() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).throwIfFalseOrNothing
        Return throwWhen(Of ISuccessFailResult(Of TValue))(isFalseOrNothing())
    End Function
    Public Overloads Function throwIfFalseOrNothing() As SuccessFailResult(Of TValue)
        Return throwWhen(Of SuccessFailResult(Of TValue))(isFalseOrNothing())
    End Function
    ''' <summary>
    ''' Same shape as throwIfFalse with isTrue() as the condition; nothing else about the call
    ''' changes.
    ''' </summary>
    Private Function ISuccessFailResultT_throwIfTrue() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).throwIfTrue
        Return throwWhen(Of ISuccessFailResult(Of TValue))(isTrue())
    End Function
    Public Overloads Function throwIfTrue() As SuccessFailResult(Of TValue)
        Return throwWhen(Of SuccessFailResult(Of TValue))(isTrue())
    End Function
    ''' <summary>
    ''' The OrNothing form widens the test again, here to isTrueOrNothing(), and the Boolean is
    ''' fixed before throwWhen is entered.
    ''' </summary>
    Private Function ISuccessFailResultT_throwIfTrueOrNothing() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).throwIfTrueOrNothing
        Return throwWhen(Of ISuccessFailResult(Of TValue))(isTrueOrNothing())
    End Function
    Public Overloads Function throwIfTrueOrNothing() As SuccessFailResult(Of TValue)
        Return throwWhen(Of SuccessFailResult(Of TValue))(isTrueOrNothing())
    End Function
    ''' <summary>
    ''' The constant cFalse, not the method name, decides the stored state. setFail further down
    ''' passes the same constant, so the two names must change together if the constant is ever
    ''' changed.
    ''' </summary>
    Private Function ISuccessFailResultT_setFalse() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).setFalse
        Return setBitSelf(Of ISuccessFailResult(Of TValue))(cFalse)
    End Function
    Public Overloads Function setFalse() As SuccessFailResult(Of TValue)
        Return setBitSelf(Of SuccessFailResult(Of TValue))(cFalse)
    End Function
    ''' <summary>
    ''' This overload leaves mValue untouched; only the setTrue and setSuccess overloads that take
    ''' pValue write a value.
    ''' </summary>
    Private Function ISuccessFailResultT_setTrue() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).setTrue
        Return setBitSelf(Of ISuccessFailResult(Of TValue))(cTrue)
    End Function
    ''' <summary>
    ''' Public twin typed as the class, storing through the same cTrue constant as the interface
    ''' version.
    ''' </summary>
    Public Overloads Function setTrue() As SuccessFailResult(Of TValue)
        Return setBitSelf(Of SuccessFailResult(Of TValue))(cTrue)
    End Function
    ''' <summary>
    ''' In this class setNothing has only its interface form, whereas YesNoResult and OKCancelResult
    ''' also declare a public twin. cNothing is the third constant next to cTrue and cFalse.
    ''' </summary>
    Private Function ISuccessFailResultT_setNothing() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).setNothing
        Return setBitSelf(Of ISuccessFailResult(Of TValue))(cNothing)
    End Function
    ''' <summary>
    ''' nothingAs is given cTrue as the state to use for a nothing result. It is a separate helper
    ''' from setBitSelf, so nothingAs, not this call, decides its effect on a result that is already
    ''' true or false.
    ''' </summary>
    Private Function ISuccessFailResultT_nothingAsTrue() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).nothingAsTrue
        Return nothingAs(Of ISuccessFailResult(Of TValue))(cTrue)
    End Function
    Public Overloads Function nothingAsTrue() As SuccessFailResult(Of TValue)
        Return nothingAs(Of SuccessFailResult(Of TValue))(cTrue)
    End Function
    ''' <summary>
    ''' Same as nothingAsTrue except for the constant, cFalse in place of cTrue.
    ''' </summary>
    Private Function ISuccessFailResultT_nothingAsFalse() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).nothingAsFalse
        Return nothingAs(Of ISuccessFailResult(Of TValue))(cFalse)
    End Function
    Public Overloads Function nothingAsFalse() As SuccessFailResult(Of TValue)
        Return nothingAs(Of SuccessFailResult(Of TValue))(cFalse)
    End Function
    ''' <summary>
    ''' The condition is the constant True, so unlike trueNext or falseNext the state is never read
    ''' before doWhen. No type argument is written; the handler's parameter type is the only thing
    ''' that sets this apart from the public nextDo.
    ''' </summary>
    Private Function ISuccessFailResultT_nextDo(pHandler As Action(Of ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).nextDo
        Return doWhen(True, pHandler)
    End Function
    ''' <summary>
    ''' The handler is typed on SuccessFailResult(Of TValue), so code inside it can use public-only
    ''' members of the class without a cast.
    ''' </summary>
    Public Overloads Function nextDo(pHandler As Action(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return doWhen(True, pHandler)
    End Function
    ''' <summary>
    ''' Func handlers go to nextWhen and Action handlers go to doWhen. Because the Func returns a
    ''' result of the same interface, nextWhen can hand back the handler's object in place of this
    ''' one, as nextWhen decides.
    ''' </summary>
    Private Function ISuccessFailResultT_nextResult(pHandler As Func(Of ISuccessFailResult(Of TValue), ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).nextResult
        Return nextWhen(True, pHandler)
    End Function
    Public Overloads Function nextResult(pHandler As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return nextWhen(True, pHandler)
    End Function
    ''' <summary>
    ''' isTrue() is evaluated once, before nextWhen is entered and so before the handler can run. A
    ''' handler that changes the state therefore cannot change whether it was selected.
    ''' </summary>
    Private Function ISuccessFailResultT_trueNextResult(pHandler As Func(Of ISuccessFailResult(Of TValue), ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).trueNextResult
        Return nextWhen(isTrue(), pHandler)
    End Function
    Public Overloads Function trueNextResult(pHandler As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return nextWhen(isTrue(), pHandler)
    End Function
    Private Function ISuccessFailResultT_trueOrNothingNextResult(pHandler As Func(Of ISuccessFailResult(Of TValue), ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).trueOrNothingNextResult
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Overloads Function trueOrNothingNextResult(pHandler As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    ''' <summary>
    ''' In a chain such as x.trueNextResult(f).falseNextResult(g), isFalse() is read on whatever
    ''' trueNextResult returned, after f may have run. The two branches are therefore not exclusive
    ''' by construction.
    ''' </summary>
    Private Function ISuccessFailResultT_falseNextResult(pHandler As Func(Of ISuccessFailResult(Of TValue), ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).falseNextResult
        Return nextWhen(isFalse(), pHandler)
    End Function
    Public Overloads Function falseNextResult(pHandler As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return nextWhen(isFalse(), pHandler)
    End Function
    Private Function ISuccessFailResultT_falseOrNothingNextResult(pHandler As Func(Of ISuccessFailResult(Of TValue), ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).falseOrNothingNextResult
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Overloads Function falseOrNothingNextResult(pHandler As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    ''' <summary>
    ''' The Func forms here use six gates: the constant True of nextResult, then isTrue,
    ''' isTrueOrNothing, isFalse, isFalseOrNothing and isNothing. Each variant is only a different
    ''' first argument to nextWhen.
    ''' </summary>
    Private Function ISuccessFailResultT_nothingNextResult(pHandler As Func(Of ISuccessFailResult(Of TValue), ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).nothingNextResult
        Return nextWhen(isNothing(), pHandler)
    End Function
    Public Overloads Function nothingNextResult(pHandler As Func(Of SuccessFailResult(Of TValue), SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return nextWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Action counterpart of trueNextResult with the same isTrue() gate. The handler returns
    ''' nothing, so the chain continues from whatever doWhen returns.
    ''' </summary>
    Private Function ISuccessFailResultT_trueNext(pHandler As Action(Of ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).trueNext
        Return doWhen(isTrue(), pHandler)
    End Function
    Public Overloads Function trueNext(pHandler As Action(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return doWhen(isTrue(), pHandler)
    End Function
    ''' <summary>
    ''' isTrueOrNothing() is read before doWhen starts, just as in the Func form
    ''' trueOrNothingNextResult, so both forms use the same gate.
    ''' </summary>
    Private Function ISuccessFailResultT_trueOrNothingNext(pHandler As Action(Of ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).trueOrNothingNext
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Overloads Function trueOrNothingNext(pHandler As Action(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function ISuccessFailResultT_falseNext(pHandler As Action(Of ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).falseNext
        Return doWhen(isFalse(), pHandler)
    End Function
    Public Overloads Function falseNext(pHandler As Action(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return doWhen(isFalse(), pHandler)
    End Function
    Private Function ISuccessFailResultT_falseOrNothingNext(pHandler As Action(Of ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).falseOrNothingNext
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Overloads Function falseOrNothingNext(pHandler As Action(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Each Action form mirrors a Func form with the same gate. Changing a gate means changing four
    ''' methods per class: the interface and public Action versions and the interface and public
    ''' Func versions.
    ''' </summary>
    Private Function ISuccessFailResultT_nothingNext(pHandler As Action(Of ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).nothingNext
        Return doWhen(isNothing(), pHandler)
    End Function
    Public Overloads Function nothingNext(pHandler As Action(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return doWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' With two arguments only this overload applies, and pNothingAs is emIgnore. resultNextAs gets
    ''' the enum as its only instruction for the nothing state, since this form has no third
    ''' handler.
    ''' </summary>
    Private Function ISuccessFailResultT_resultNext(pSuccessHandler As Action(Of ISuccessFailResult(Of TValue)), pFailHandler As Action(Of ISuccessFailResult(Of TValue)), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).resultNext
        Return resultNextAs(pSuccessHandler, pFailHandler, pNothingAs)
    End Function
    Public Overloads Function resultNext(pSuccessHandler As Action(Of SuccessFailResult(Of TValue)), pFailHandler As Action(Of SuccessFailResult(Of TValue)), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As SuccessFailResult(Of TValue)
        Return resultNextAs(pSuccessHandler, pFailHandler, pNothingAs)
    End Function
    ''' <summary>
    ''' The three-handler form goes to resultNextBy. Its third parameter is an Action, not
    ''' EMNothingAs, which is how overload resolution tells the two resultNext forms apart.
    ''' </summary>
    Private Function ISuccessFailResultT_resultNext(pSuccessHandler As Action(Of ISuccessFailResult(Of TValue)), pFailHandler As Action(Of ISuccessFailResult(Of TValue)), pNothingHandler As Action(Of ISuccessFailResult(Of TValue))) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).resultNext
        Return resultNextBy(pSuccessHandler, pFailHandler, pNothingHandler)
    End Function
    ''' <summary>
    ''' The handlers are typed on the class, so each receives the concrete type while sharing
    ''' resultNextBy with the interface version.
    ''' </summary>
    Public Overloads Function resultNext(pSuccessHandler As Action(Of SuccessFailResult(Of TValue)), pFailHandler As Action(Of SuccessFailResult(Of TValue)), pNothingHandler As Action(Of SuccessFailResult(Of TValue))) As SuccessFailResult(Of TValue)
        Return resultNextBy(pSuccessHandler, pFailHandler, pNothingHandler)
    End Function
    ''' <summary>
    ''' Private explicit property: reading or writing mValue through the interface goes to this
    ''' class's own mValue member, so both views share one stored value.
    ''' </summary>
    Private Property ISuccessFailResultT_mValue As TValue Implements ISuccessFailResult(Of TValue).mValue
        Get
            Return mValue
        End Get
        Set(value As TValue)
            ' Writes straight through with no check, so Nothing or a default TValue is stored as
            ' given.
            mValue = value
        End Set
    End Property
    ''' <summary>
    ''' pInfo is forwarded unchanged next to the same isFalse() test as the parameterless overload;
    ''' the two overloads differ only by that argument.
    ''' </summary>
    Private Function ISuccessFailResultT_throwIfFalse(pInfo As String) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).throwIfFalse
        Return throwWhen(Of ISuccessFailResult(Of TValue))(isFalse(), pInfo)
    End Function
    Public Overloads Function throwIfFalse(pInfo As String) As SuccessFailResult(Of TValue)
        Return throwWhen(Of SuccessFailResult(Of TValue))(isFalse(), pInfo)
    End Function
    ''' <summary>
    ''' Passes pInfo along with the wider isFalseOrNothing() test; the public twin below must keep
    ''' the same pair of arguments.
    ''' </summary>
    Private Function ISuccessFailResultT_throwIfFalseOrNothing(pInfo As String) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).throwIfFalseOrNothing
        Return throwWhen(Of ISuccessFailResult(Of TValue))(isFalseOrNothing(), pInfo)
    End Function
    Public Overloads Function throwIfFalseOrNothing(pInfo As String) As SuccessFailResult(Of TValue)
        Return throwWhen(Of SuccessFailResult(Of TValue))(isFalseOrNothing(), pInfo)
    End Function
    ''' <summary>
    ''' pInfo goes to setBitSelf together with cFalse; setBitSelf decides what is kept of it.
    ''' </summary>
    Private Function ISuccessFailResultT_setFalse(pInfo As String) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).setFalse
        Return setBitSelf(Of ISuccessFailResult(Of TValue))(cFalse, pInfo)
    End Function
    Public Overloads Function setFalse(pInfo As String) As SuccessFailResult(Of TValue)
        Return setBitSelf(Of SuccessFailResult(Of TValue))(cFalse, pInfo)
    End Function
    ''' <summary>
    ''' setFail makes the same setBitSelf call as setFalse, cFalse with the interface type, so a
    ''' result set by either name is set the same way. Here only the interface exposes this name.
    ''' </summary>
    Private Function ISuccessFailResultT_setFail() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).setFail
        Return setBitSelf(Of ISuccessFailResult(Of TValue))(cFalse)
    End Function
    ''' <summary>
    ''' Same as setFalse(pInfo): cFalse plus the text, handed to setBitSelf.
    ''' </summary>
    Private Function ISuccessFailResultT_setFail(pInfo As String) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).setFail
        Return setBitSelf(Of ISuccessFailResult(Of TValue))(cFalse, pInfo)
    End Function
    ''' <summary>
    ''' pValue is stored before setBitSelf runs. If setBitSelf throws, mValue already holds the new
    ''' value even though this call did not set the state.
    ''' </summary>
    Private Function ISuccessFailResultT_setTrue(pValue As TValue) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).setTrue
        mValue = pValue
        Return setBitSelf(Of ISuccessFailResult(Of TValue))(cTrue)
    End Function
    ''' <summary>
    ''' Same two steps in the same order as the interface overload above; keep them aligned so the
    ''' value and state come out the same whichever view is used.
    ''' </summary>
    Public Overloads Function setTrue(pValue As TValue) As SuccessFailResult(Of TValue)
        mValue = pValue
        Return setBitSelf(Of SuccessFailResult(Of TValue))(cTrue)
    End Function
    ''' <summary>
    ''' setSuccess is the interface-only alias of setTrue(): it passes cTrue and leaves mValue as it
    ''' was.
    ''' </summary>
    Private Function ISuccessFailResultT_setSuccess() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).setSuccess
        Return setBitSelf(Of ISuccessFailResult(Of TValue))(cTrue)
    End Function
    ''' <summary>
    ''' Alias of setTrue(pValue), with the value written first and then cTrue passed.
    ''' </summary>
    Private Function ISuccessFailResultT_setSuccess(pValue As TValue) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).setSuccess
        mValue = pValue
        Return setBitSelf(Of ISuccessFailResult(Of TValue))(cTrue)
    End Function
    ''' <summary>
    ''' Both arguments are literals, cFalse and False, and both SuccessFailResult classes pass the
    ''' same pair, so callers cannot vary through this method what collectSubItems is told.
    ''' </summary>
    Private Function ISuccessFailResultT_collectSubItemsResult() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult(Of TValue).collectSubItemsResult
        Return collectSubItems(Of ISuccessFailResult(Of TValue))(cFalse, False)
    End Function
    Public Overloads Function collectSubItemsResult() As SuccessFailResult(Of TValue)
        Return collectSubItems(Of SuccessFailResult(Of TValue))(cFalse, False)
    End Function
    ''' <summary>
    ''' convertTo builds an OKCancelResult(Of TValue), and the return widens implicitly to
    ''' IOKCancelResult(Of TValue). This compiles because that class declares Implements
    ''' IOKCancelResult(Of TValue) further down.
    ''' </summary>
    Private Function ISuccessFailResultT_toIOKCancelResultT() As IOKCancelResult(Of TValue) Implements ISuccessFailResult(Of TValue).toIOKCancelResultT
        Return convertTo(Of OKCancelResult(Of TValue))()
    End Function
    ''' <summary>
    ''' Same pattern for the yes/no family, with TValue unchanged across the conversion.
    ''' YesNoResult(Of TValue) implements IYesNoResult(Of TValue), as the Implements clauses on its
    ''' members show.
    ''' </summary>
    Private Function ISuccessFailResultT_toIYesNoResultT() As IYesNoResult(Of TValue) Implements ISuccessFailResult(Of TValue).toIYesNoResultT
        Return convertTo(Of YesNoResult(Of TValue))()
    End Function
    ''' <summary>
    ''' TValue2 is the method's own type parameter, separate from the class's TValue, so the target
    ''' may carry another value type. No value is passed, so convertTo decides what the new mValue
    ''' holds.
    ''' </summary>
    Private Function ISuccessFailResultT_toISuccessFailResultT(Of TValue2)() As ISuccessFailResult(Of TValue2) Implements ISuccessFailResult(Of TValue).toISuccessFailResultT
        Return convertTo(Of SuccessFailResult(Of TValue2))()
    End Function
End Class

Partial Public Class SuccessFailResult
    ''' <summary>
    ''' In the untyped class the interface methods return ISuccessFailResult with no value type; the
    ''' pairing follows the typed class above.
    ''' </summary>
    Private Function ISuccessFailResult_toReversal() As ISuccessFailResult Implements ISuccessFailResult.toReversal
        Return reversal(Of ISuccessFailResult)()
    End Function
    ''' <summary>
    ''' Shadows hides every inherited member named toReversal, whatever its signature, while the
    ''' typed classes use Overloads, which hides only an exact signature match. A base toReversal
    ''' with other parameters is therefore not visible through a SuccessFailResult reference.
    ''' </summary>
    Public Shadows Function toReversal() As SuccessFailResult
        Return reversal(Of SuccessFailResult)()
    End Function
    ''' <summary>
    ''' Returns Me, so getSelf and the instance are one object and no state is duplicated.
    ''' </summary>
    Private Function ISuccessFailResult_getSelf() As ISuccessFailResult Implements ISuccessFailResult.getSelf
        Return Me
    End Function
    Private Function ISuccessFailResult_getNew() As ISuccessFailResult Implements ISuccessFailResult.getNew
        Return newSelf(Of ISuccessFailResult)()
    End Function
    ''' <summary>
    ''' Shadows here too, so the inherited getNew is hidden by name and a call on a
    ''' SuccessFailResult reference resolves to this typed version.
    ''' </summary>
    Public Shadows Function getNew() As SuccessFailResult
        Return newSelf(Of SuccessFailResult)()
    End Function
    ''' <summary>
    ''' The Boolean from isFalse() is all throwWhen learns of the state; the type argument only
    ''' decides the static type of the returned reference.
    ''' </summary>
    Private Function ISuccessFailResult_throwIfFalse() As ISuccessFailResult Implements ISuccessFailResult.throwIfFalse
        Return throwWhen(Of ISuccessFailResult)(isFalse())
    End Function
    Public Shadows Function throwIfFalse() As SuccessFailResult
        Return throwWhen(Of SuccessFailResult)(isFalse())
    End Function
    ''' <summary>
    ''' The gate isFalseOrNothing() is evaluated at call time, as in the typed class, and passed to
    ''' throwWhen as a plain Boolean.
    ''' </summary>
    Private Function ISuccessFailResult_throwIfFalseOrNothing() As ISuccessFailResult Implements ISuccessFailResult.throwIfFalseOrNothing
        Return throwWhen(Of ISuccessFailResult)(isFalseOrNothing())
    End Function
    Public Shadows Function throwIfFalseOrNothing() As SuccessFailResult
        Return throwWhen(Of SuccessFailResult)(isFalseOrNothing())
    End Function
    Private Function ISuccessFailResult_throwIfTrue() As ISuccessFailResult Implements ISuccessFailResult.throwIfTrue
        Return throwWhen(Of ISuccessFailResult)(isTrue())
    End Function
    ''' <summary>
    ''' The gate is turned around to isTrue(); otherwise the call is the same as throwIfFalse.
    ''' </summary>
    Public Shadows Function throwIfTrue() As SuccessFailResult
        Return throwWhen(Of SuccessFailResult)(isTrue())
    End Function
    Private Function ISuccessFailResult_throwIfTrueOrNothing() As ISuccessFailResult Implements ISuccessFailResult.throwIfTrueOrNothing
        Return throwWhen(Of ISuccessFailResult)(isTrueOrNothing())
    End Function
    Public Shadows Function throwIfTrueOrNothing() As SuccessFailResult
        Return throwWhen(Of SuccessFailResult)(isTrueOrNothing())
    End Function
    ''' <summary>
    ''' Uses the same cFalse constant as the typed class, so both SuccessFailResult classes store a
    ''' false outcome through the same setBitSelf argument.
    ''' </summary>
    Private Function ISuccessFailResult_setFalse() As ISuccessFailResult Implements ISuccessFailResult.setFalse
        Return setBitSelf(Of ISuccessFailResult)(cFalse)
    End Function
    Public Shadows Function setFalse() As SuccessFailResult
        Return setBitSelf(Of SuccessFailResult)(cFalse)
    End Function
    ''' <summary>
    ''' setTrue in this class has no overload that takes a value; attaching a value goes through
    ''' toISuccessFailResultT(pValue) at the end of the class.
    ''' </summary>
    Private Function ISuccessFailResult_setTrue() As ISuccessFailResult Implements ISuccessFailResult.setTrue
        Return setBitSelf(Of ISuccessFailResult)(cTrue)
    End Function
    Public Shadows Function setTrue() As SuccessFailResult
        Return setBitSelf(Of SuccessFailResult)(cTrue)
    End Function
    ''' <summary>
    ''' As in the typed class, setNothing is declared here only in its interface form.
    ''' </summary>
    Private Function ISuccessFailResult_setNothing() As ISuccessFailResult Implements ISuccessFailResult.setNothing
        Return setBitSelf(Of ISuccessFailResult)(cNothing)
    End Function
    ''' <summary>
    ''' cTrue tells nothingAs which state a nothing result should be treated as; nothingAsFalse
    ''' below passes cFalse and is otherwise the same.
    ''' </summary>
    Private Function ISuccessFailResult_nothingAsTrue() As ISuccessFailResult Implements ISuccessFailResult.nothingAsTrue
        Return nothingAs(Of ISuccessFailResult)(cTrue)
    End Function
    Public Shadows Function nothingAsTrue() As SuccessFailResult
        Return nothingAs(Of SuccessFailResult)(cTrue)
    End Function
    Private Function ISuccessFailResult_nothingAsFalse() As ISuccessFailResult Implements ISuccessFailResult.nothingAsFalse
        Return nothingAs(Of ISuccessFailResult)(cFalse)
    End Function
    Public Shadows Function nothingAsFalse() As SuccessFailResult
        Return nothingAs(Of SuccessFailResult)(cFalse)
    End Function
    ''' <summary>
    ''' The constant True as the gate means the state plays no part in selecting the handler before
    ''' doWhen is entered.
    ''' </summary>
    Private Function ISuccessFailResult_nextDo(pHandler As Action(Of ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.nextDo
        Return doWhen(True, pHandler)
    End Function
    Public Shadows Function nextDo(pHandler As Action(Of SuccessFailResult)) As SuccessFailResult
        Return doWhen(True, pHandler)
    End Function
    ''' <summary>
    ''' Func form of nextDo with the same constant gate. The handler returns an ISuccessFailResult,
    ''' so nextWhen can pass on a result other than this one.
    ''' </summary>
    Private Function ISuccessFailResult_nextResult(pHandler As Func(Of ISuccessFailResult, ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.nextResult
        Return nextWhen(True, pHandler)
    End Function
    Public Shadows Function nextResult(pHandler As Func(Of SuccessFailResult, SuccessFailResult)) As SuccessFailResult
        Return nextWhen(True, pHandler)
    End Function
    ''' <summary>
    ''' isTrue() is computed before nextWhen starts, so the handler cannot influence whether it was
    ''' selected.
    ''' </summary>
    Private Function ISuccessFailResult_trueNextResult(pHandler As Func(Of ISuccessFailResult, ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.trueNextResult
        Return nextWhen(isTrue(), pHandler)
    End Function
    Public Shadows Function trueNextResult(pHandler As Func(Of SuccessFailResult, SuccessFailResult)) As SuccessFailResult
        Return nextWhen(isTrue(), pHandler)
    End Function
    Private Function ISuccessFailResult_trueOrNothingNextResult(pHandler As Func(Of ISuccessFailResult, ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.trueOrNothingNextResult
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Shadows Function trueOrNothingNextResult(pHandler As Func(Of SuccessFailResult, SuccessFailResult)) As SuccessFailResult
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function ISuccessFailResult_falseNextResult(pHandler As Func(Of ISuccessFailResult, ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.falseNextResult
        Return nextWhen(isFalse(), pHandler)
    End Function
    Public Shadows Function falseNextResult(pHandler As Func(Of SuccessFailResult, SuccessFailResult)) As SuccessFailResult
        Return nextWhen(isFalse(), pHandler)
    End Function
    ''' <summary>
    ''' One call with isFalseOrNothing() covers both non-true cases as far as that test reports.
    ''' Chaining falseNextResult and nothingNextResult would instead read each gate on a possibly
    ''' different returned object.
    ''' </summary>
    Private Function ISuccessFailResult_falseOrNothingNextResult(pHandler As Func(Of ISuccessFailResult, ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.falseOrNothingNextResult
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Shadows Function falseOrNothingNextResult(pHandler As Func(Of SuccessFailResult, SuccessFailResult)) As SuccessFailResult
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    ''' <summary>
    ''' isNothing() alone as the gate; chain it after a true or false branch only with the rule from
    ''' the typed class in mind, since each gate reads the object it is called on.
    ''' </summary>
    Private Function ISuccessFailResult_nothingNextResult(pHandler As Func(Of ISuccessFailResult, ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.nothingNextResult
        Return nextWhen(isNothing(), pHandler)
    End Function
    Public Shadows Function nothingNextResult(pHandler As Func(Of SuccessFailResult, SuccessFailResult)) As SuccessFailResult
        Return nextWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Action forms use doWhen with the same gates as the Func forms above; trueNext and
    ''' trueNextResult, for example, both pass isTrue().
    ''' </summary>
    Private Function ISuccessFailResult_trueNext(pHandler As Action(Of ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.trueNext
        Return doWhen(isTrue(), pHandler)
    End Function
    Public Shadows Function trueNext(pHandler As Action(Of SuccessFailResult)) As SuccessFailResult
        Return doWhen(isTrue(), pHandler)
    End Function
    Private Function ISuccessFailResult_trueOrNothingNext(pHandler As Action(Of ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.trueOrNothingNext
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Shadows Function trueOrNothingNext(pHandler As Action(Of SuccessFailResult)) As SuccessFailResult
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function ISuccessFailResult_falseNext(pHandler As Action(Of ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.falseNext
        Return doWhen(isFalse(), pHandler)
    End Function
    Public Shadows Function falseNext(pHandler As Action(Of SuccessFailResult)) As SuccessFailResult
        Return doWhen(isFalse(), pHandler)
    End Function
    Private Function ISuccessFailResult_falseOrNothingNext(pHandler As Action(Of ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.falseOrNothingNext
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Shadows Function falseOrNothingNext(pHandler As Action(Of SuccessFailResult)) As SuccessFailResult
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Gate isNothing(); the untyped and typed success/fail classes pass the same test here.
    ''' </summary>
    Private Function ISuccessFailResult_nothingNext(pHandler As Action(Of ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.nothingNext
        Return doWhen(isNothing(), pHandler)
    End Function
    Public Shadows Function nothingNext(pHandler As Action(Of SuccessFailResult)) As SuccessFailResult
        Return doWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Defaults to emIgnore when only two handlers are passed; the enum is the only thing
    ''' resultNextAs has to go on for a nothing state.
    ''' </summary>
    Private Function ISuccessFailResult_resultNext(pSuccessHandler As Action(Of ISuccessFailResult), pFailHandler As Action(Of ISuccessFailResult), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As ISuccessFailResult Implements ISuccessFailResult.resultNext
        Return resultNextAs(pSuccessHandler, pFailHandler, pNothingAs)
    End Function
    Public Shadows Function resultNext(pSuccessHandler As Action(Of SuccessFailResult), pFailHandler As Action(Of SuccessFailResult), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As SuccessFailResult
        Return resultNextAs(pSuccessHandler, pFailHandler, pNothingAs)
    End Function
    ''' <summary>
    ''' resultNextBy receives three Actions, one per position, so no EMNothingAs is involved in this
    ''' form.
    ''' </summary>
    Private Function ISuccessFailResult_resultNext(pSuccessHandler As Action(Of ISuccessFailResult), pFailHandler As Action(Of ISuccessFailResult), pNothingHandler As Action(Of ISuccessFailResult)) As ISuccessFailResult Implements ISuccessFailResult.resultNext
        Return resultNextBy(pSuccessHandler, pFailHandler, pNothingHandler)
    End Function
    Public Shadows Function resultNext(pSuccessHandler As Action(Of SuccessFailResult), pFailHandler As Action(Of SuccessFailResult), pNothingHandler As Action(Of SuccessFailResult)) As SuccessFailResult
        Return resultNextBy(pSuccessHandler, pFailHandler, pNothingHandler)
    End Function
    ''' <summary>
    ''' Adds pInfo to the same isFalse() gate; the parameterless overload passes no text.
    ''' </summary>
    Private Function ISuccessFailResult_throwIfFalse(pInfo As String) As ISuccessFailResult Implements ISuccessFailResult.throwIfFalse
        Return throwWhen(Of ISuccessFailResult)(isFalse(), pInfo)
    End Function
    Public Shadows Function throwIfFalse(pInfo As String) As SuccessFailResult
        Return throwWhen(Of SuccessFailResult)(isFalse(), pInfo)
    End Function
    ''' <summary>
    ''' Text plus the wider isFalseOrNothing() gate, matching the typed class's overload.
    ''' </summary>
    Private Function ISuccessFailResult_throwIfFalseOrNothing(pInfo As String) As ISuccessFailResult Implements ISuccessFailResult.throwIfFalseOrNothing
        Return throwWhen(Of ISuccessFailResult)(isFalseOrNothing(), pInfo)
    End Function
    Public Shadows Function throwIfFalseOrNothing(pInfo As String) As SuccessFailResult
        Return throwWhen(Of SuccessFailResult)(isFalseOrNothing(), pInfo)
    End Function
    ''' <summary>
    ''' Same literal pair, cFalse and False, as the typed class.
    ''' </summary>
    Private Function ISuccessFailResult_collectSubItemsResult() As ISuccessFailResult Implements ISuccessFailResult.collectSubItemsResult
        Return collectSubItems(Of ISuccessFailResult)(cFalse, False)
    End Function
    Public Shadows Function collectSubItemsResult() As SuccessFailResult
        Return collectSubItems(Of SuccessFailResult)(cFalse, False)
    End Function
    ''' <summary>
    ''' Named toYesNoResult here, while the YesNo and OKCancel classes use toI prefixed names;
    ''' convertTo(Of YesNoResult) builds the untyped yes/no form.
    ''' </summary>
    Private Function ISuccessFailResult_toYesNoResult() As IYesNoResult Implements ISuccessFailResult.toYesNoResult
        Return convertTo(Of YesNoResult)()
    End Function
    ''' <summary>
    ''' Same as toYesNoResult but for the OK/cancel family; convertTo alone decides what state and
    ''' value carry over.
    ''' </summary>
    Private Function ISuccessFailResult_toOKCancelResult() As IOKCancelResult Implements ISuccessFailResult.toOKCancelResult
        Return convertTo(Of OKCancelResult)()
    End Function
    ''' <summary>
    ''' Here TValue is the method's own type parameter, since the class is not generic, so the
    ''' caller chooses the value type at each call.
    ''' </summary>
    Private Function ISuccessFailResult_toISuccessFailResultT(Of TValue)() As ISuccessFailResult(Of TValue) Implements ISuccessFailResult.toISuccessFailResultT
        Return convertTo(Of SuccessFailResult(Of TValue))()
    End Function
    ''' <summary>
    ''' The YesNoResult and OKCancelResult overloads that take a value call convertTo and then write
    ''' mValue; this one delegates to toISuccessFailResult(pValue), which settles how pValue reaches
    ''' the new object.
    ''' </summary>
    Private Function ISuccessFailResult_toISuccessFailResultT(Of TValue)(pValue As TValue) As ISuccessFailResult(Of TValue) Implements ISuccessFailResult.toISuccessFailResultT
        Return toISuccessFailResult(pValue)
    End Function
End Class

Partial Public Class YesNoResult(Of TValue)
    ''' <summary>
    ''' Same pairing as SuccessFailResult(Of TValue): a private interface version with the interface
    ''' type argument and a public Overloads twin with the class type argument.
    ''' </summary>
    Private Function IYesNoResultT_toReversal() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).toReversal
        Return reversal(Of IYesNoResult(Of TValue))()
    End Function
    Public Overloads Function toReversal() As YesNoResult(Of TValue)
        Return reversal(Of YesNoResult(Of TValue))()
    End Function
    ''' <summary>
    ''' Returns Me as the interface, so calls through the result act on this instance.
    ''' </summary>
    Private Function IYesNoResultT_getSelf() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).getSelf
        Return Me
    End Function
    ''' <summary>
    ''' newSelf decides what, if anything, the new object shares with this one; only the static type
    ''' is chosen here.
    ''' </summary>
    Private Function IYesNoResultT_getNew() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).getNew
        Return newSelf(Of IYesNoResult(Of TValue))()
    End Function
    Public Overloads Function getNew() As YesNoResult(Of TValue)
        Return newSelf(Of YesNoResult(Of TValue))()
    End Function
    ''' <summary>
    ''' isFalse() gives the gate for throwWhen here as in the success/fail family; the yes/no naming
    ''' does not change which test is used.
    ''' </summary>
    Private Function IYesNoResultT_throwIfFalse() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).throwIfFalse
        Return throwWhen(Of IYesNoResult(Of TValue))(isFalse())
    End Function
    Public Overloads Function throwIfFalse() As YesNoResult(Of TValue)
        Return throwWhen(Of YesNoResult(Of TValue))(isFalse())
    End Function
    ''' <summary>
    ''' Wider gate isFalseOrNothing(), computed before throwWhen is entered.
    ''' </summary>
    Private Function IYesNoResultT_throwIfFalseOrNothing() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).throwIfFalseOrNothing
        Return throwWhen(Of IYesNoResult(Of TValue))(isFalseOrNothing())
    End Function
    Public Overloads Function throwIfFalseOrNothing() As YesNoResult(Of TValue)
        Return throwWhen(Of YesNoResult(Of TValue))(isFalseOrNothing())
    End Function
    ''' <summary>
    ''' Gate isTrue(); the rest of the call is the same as throwIfFalse.
    ''' </summary>
    Private Function IYesNoResultT_throwIfTrue() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).throwIfTrue
        Return throwWhen(Of IYesNoResult(Of TValue))(isTrue())
    End Function
    Public Overloads Function throwIfTrue() As YesNoResult(Of TValue)
        Return throwWhen(Of YesNoResult(Of TValue))(isTrue())
    End Function
    Private Function IYesNoResultT_throwIfTrueOrNothing() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).throwIfTrueOrNothing
        Return throwWhen(Of IYesNoResult(Of TValue))(isTrueOrNothing())
    End Function
    Public Overloads Function throwIfTrueOrNothing() As YesNoResult(Of TValue)
        Return throwWhen(Of YesNoResult(Of TValue))(isTrueOrNothing())
    End Function
    ''' <summary>
    ''' Uses the same cFalse constant name as the success/fail family; moving between families goes
    ''' through convertTo, not through these setters.
    ''' </summary>
    Private Function IYesNoResultT_setFalse() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).setFalse
        Return setBitSelf(Of IYesNoResult(Of TValue))(cFalse)
    End Function
    Public Overloads Function setFalse() As YesNoResult(Of TValue)
        Return setBitSelf(Of YesNoResult(Of TValue))(cFalse)
    End Function
    Private Function IYesNoResultT_setTrue() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).setTrue
        Return setBitSelf(Of IYesNoResult(Of TValue))(cTrue)
    End Function
    Public Overloads Function setTrue() As YesNoResult(Of TValue)
        Return setBitSelf(Of YesNoResult(Of TValue))(cTrue)
    End Function
    Private Function IYesNoResultT_setNothing() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).setNothing
        Return setBitSelf(Of IYesNoResult(Of TValue))(cNothing)
    End Function
    ''' <summary>
    ''' Unlike the success/fail classes, setNothing has a public twin here, so a YesNoResult(Of
    ''' TValue) reference can store cNothing without a cast to the interface.
    ''' </summary>
    Public Overloads Function setNothing() As YesNoResult(Of TValue)
        Return setBitSelf(Of YesNoResult(Of TValue))(cNothing)
    End Function
    ''' <summary>
    ''' cTrue is the state nothingAs is told to use for a nothing result; the public twin passes the
    ''' same constant.
    ''' </summary>
    Private Function IYesNoResultT_nothingAsTrue() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).nothingAsTrue
        Return nothingAs(Of IYesNoResult(Of TValue))(cTrue)
    End Function
    Public Overloads Function nothingAsTrue() As YesNoResult(Of TValue)
        Return nothingAs(Of YesNoResult(Of TValue))(cTrue)
    End Function
    Private Function IYesNoResultT_nothingAsFalse() As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).nothingAsFalse
        Return nothingAs(Of IYesNoResult(Of TValue))(cFalse)
    End Function
    Public Overloads Function nothingAsFalse() As YesNoResult(Of TValue)
        Return nothingAs(Of YesNoResult(Of TValue))(cFalse)
    End Function
    ''' <summary>
    ''' The constant True gate: the state is not consulted before doWhen.
    ''' </summary>
    Private Function IYesNoResultT_nextDo(pHandler As Action(Of IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).nextDo
        Return doWhen(True, pHandler)
    End Function
    Public Overloads Function nextDo(pHandler As Action(Of YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return doWhen(True, pHandler)
    End Function
    ''' <summary>
    ''' Func form with the constant True gate; nextWhen may return the handler's result in place of
    ''' this object.
    ''' </summary>
    Private Function IYesNoResultT_nextResult(pHandler As Func(Of IYesNoResult(Of TValue), IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).nextResult
        Return nextWhen(True, pHandler)
    End Function
    Public Overloads Function nextResult(pHandler As Func(Of YesNoResult(Of TValue), YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return nextWhen(True, pHandler)
    End Function
    ''' <summary>
    ''' The gate is evaluated before the handler can run, so a handler that flips the state does not
    ''' affect its own selection.
    ''' </summary>
    Private Function IYesNoResultT_trueNextResult(pHandler As Func(Of IYesNoResult(Of TValue), IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).trueNextResult
        Return nextWhen(isTrue(), pHandler)
    End Function
    Public Overloads Function trueNextResult(pHandler As Func(Of YesNoResult(Of TValue), YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return nextWhen(isTrue(), pHandler)
    End Function
    Private Function IYesNoResultT_trueOrNothingNextResult(pHandler As Func(Of IYesNoResult(Of TValue), IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).trueOrNothingNextResult
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Overloads Function trueOrNothingNextResult(pHandler As Func(Of YesNoResult(Of TValue), YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    ''' <summary>
    ''' The gate is read on the object this is called on, which in a chain is whatever the previous
    ''' step returned.
    ''' </summary>
    Private Function IYesNoResultT_falseNextResult(pHandler As Func(Of IYesNoResult(Of TValue), IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).falseNextResult
        Return nextWhen(isFalse(), pHandler)
    End Function
    Public Overloads Function falseNextResult(pHandler As Func(Of YesNoResult(Of TValue), YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return nextWhen(isFalse(), pHandler)
    End Function
    Private Function IYesNoResultT_falseOrNothingNextResult(pHandler As Func(Of IYesNoResult(Of TValue), IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).falseOrNothingNextResult
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Overloads Function falseOrNothingNextResult(pHandler As Func(Of YesNoResult(Of TValue), YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    ''' <summary>
    ''' nothingNextResult gates on isNothing() alone, the last of the six Func gates.
    ''' </summary>
    Private Function IYesNoResultT_nothingNextResult(pHandler As Func(Of IYesNoResult(Of TValue), IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).nothingNextResult
        Return nextWhen(isNothing(), pHandler)
    End Function
    Public Overloads Function nothingNextResult(pHandler As Func(Of YesNoResult(Of TValue), YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return nextWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Action form with the isTrue() gate, matching trueNextResult.
    ''' </summary>
    Private Function IYesNoResultT_trueNext(pHandler As Action(Of IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).trueNext
        Return doWhen(isTrue(), pHandler)
    End Function
    Public Overloads Function trueNext(pHandler As Action(Of YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return doWhen(isTrue(), pHandler)
    End Function
    Private Function IYesNoResultT_trueOrNothingNext(pHandler As Action(Of IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).trueOrNothingNext
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Overloads Function trueOrNothingNext(pHandler As Action(Of YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function IYesNoResultT_falseNext(pHandler As Action(Of IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).falseNext
        Return doWhen(isFalse(), pHandler)
    End Function
    Public Overloads Function falseNext(pHandler As Action(Of YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return doWhen(isFalse(), pHandler)
    End Function
    Private Function IYesNoResultT_falseOrNothingNext(pHandler As Action(Of IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).falseOrNothingNext
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Overloads Function falseOrNothingNext(pHandler As Action(Of YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Same gate as nothingNextResult, but the handler's return is an Action's, so doWhen decides
    ''' what the chain continues from.
    ''' </summary>
    Private Function IYesNoResultT_nothingNext(pHandler As Action(Of IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).nothingNext
        Return doWhen(isNothing(), pHandler)
    End Function
    Public Overloads Function nothingNext(pHandler As Action(Of YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return doWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' pYesHandler and pNoHandler take the positions the success and fail handlers have in the
    ''' other family; with two arguments, the default emIgnore is used.
    ''' </summary>
    Private Function IYesNoResultT_resultNext(pYesHandler As Action(Of IYesNoResult(Of TValue)), pNoHandler As Action(Of IYesNoResult(Of TValue)), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).resultNext
        Return resultNextAs(pYesHandler, pNoHandler, pNothingAs)
    End Function
    Public Overloads Function resultNext(pYesHandler As Action(Of YesNoResult(Of TValue)), pNoHandler As Action(Of YesNoResult(Of TValue)), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As YesNoResult(Of TValue)
        Return resultNextAs(pYesHandler, pNoHandler, pNothingAs)
    End Function
    ''' <summary>
    ''' pUnknowHandler is passed to resultNextBy in the same third position the success/fail family
    ''' uses for pNothingHandler.
    ''' </summary>
    Private Function IYesNoResultT_resultNext(pYesHandler As Action(Of IYesNoResult(Of TValue)), pNoHandler As Action(Of IYesNoResult(Of TValue)), pUnknowHandler As Action(Of IYesNoResult(Of TValue))) As IYesNoResult(Of TValue) Implements IYesNoResult(Of TValue).resultNext
        Return resultNextBy(pYesHandler, pNoHandler, pUnknowHandler)
    End Function
    Public Overloads Function resultNext(pYesHandler As Action(Of YesNoResult(Of TValue)), pNoHandler As Action(Of YesNoResult(Of TValue)), pUnknowHandler As Action(Of YesNoResult(Of TValue))) As YesNoResult(Of TValue)
        Return resultNextBy(pYesHandler, pNoHandler, pUnknowHandler)
    End Function
    ''' <summary>
    ''' Private explicit property that maps the interface's mValue onto this class's mValue member,
    ''' so there is one stored value for both views.
    ''' </summary>
    Private Property IYesNoResultT_mValue As TValue Implements IYesNoResult(Of TValue).mValue
        Get
            Return mValue
        End Get
        Set(value As TValue)
            ' Stores the given value without any check, Nothing included.
            mValue = value
        End Set
    End Property
    ''' <summary>
    ''' Converts to the untyped YesNoResult, so the returned object no longer exposes TValue;
    ''' convertTo decides what of mValue survives.
    ''' </summary>
    Private Function IYesNoResultT_toIYesNoResult() As IYesNoResult Implements IYesNoResult(Of TValue).toIYesNoResult
        Return convertTo(Of YesNoResult)()
    End Function
    ''' <summary>
    ''' Conversion across families that keeps TValue. The target is the concrete
    ''' SuccessFailResult(Of TValue), widened to the interface on return.
    ''' </summary>
    Private Function IYesNoResultT_toISuccessFailResultT() As ISuccessFailResult(Of TValue) Implements IYesNoResult(Of TValue).toISuccessFailResultT
        Return convertTo(Of SuccessFailResult(Of TValue))()
    End Function
    ''' <summary>
    ''' Same pattern with OKCancelResult(Of TValue) as the target.
    ''' </summary>
    Private Function IYesNoResultT_toIOKCancelResultT() As IOKCancelResult(Of TValue) Implements IYesNoResult(Of TValue).toIOKCancelResultT
        Return convertTo(Of OKCancelResult(Of TValue))()
    End Function
End Class

Partial Public Class YesNoResult
    ''' <summary>
    ''' Untyped yes/no class: the same pairing, with return types that carry no value type.
    ''' </summary>
    Private Function IYesNoResult_toReversal() As IYesNoResult Implements IYesNoResult.toReversal
        Return reversal(Of IYesNoResult)()
    End Function
    ''' <summary>
    ''' Shadows as in the untyped success/fail class; the typed YesNoResult(Of TValue) uses
    ''' Overloads instead.
    ''' </summary>
    Public Shadows Function toReversal() As YesNoResult
        Return reversal(Of YesNoResult)()
    End Function
    ''' <summary>
    ''' Returns this instance, not a copy.
    ''' </summary>
    Private Function IYesNoResult_getSelf() As IYesNoResult Implements IYesNoResult.getSelf
        Return Me
    End Function
    ''' <summary>
    ''' newSelf builds the returned object; only its static type is chosen here.
    ''' </summary>
    Private Function IYesNoResult_getNew() As IYesNoResult Implements IYesNoResult.getNew
        Return newSelf(Of IYesNoResult)()
    End Function
    Public Shadows Function getNew() As YesNoResult
        Return newSelf(Of YesNoResult)()
    End Function
    ''' <summary>
    ''' isFalse() is read now and passed to throwWhen as a Boolean.
    ''' </summary>
    Private Function IYesNoResult_throwIfFalse() As IYesNoResult Implements IYesNoResult.throwIfFalse
        Return throwWhen(Of IYesNoResult)(isFalse())
    End Function
    Public Shadows Function throwIfFalse() As YesNoResult
        Return throwWhen(Of YesNoResult)(isFalse())
    End Function
    Private Function IYesNoResult_throwIfFalseOrNothing() As IYesNoResult Implements IYesNoResult.throwIfFalseOrNothing
        Return throwWhen(Of IYesNoResult)(isFalseOrNothing())
    End Function
    Public Shadows Function throwIfFalseOrNothing() As YesNoResult
        Return throwWhen(Of YesNoResult)(isFalseOrNothing())
    End Function
    Private Function IYesNoResult_throwIfTrue() As IYesNoResult Implements IYesNoResult.throwIfTrue
        Return throwWhen(Of IYesNoResult)(isTrue())
    End Function
    Public Shadows Function throwIfTrue() As YesNoResult
        Return throwWhen(Of YesNoResult)(isTrue())
    End Function
    ''' <summary>
    ''' Wider gate isTrueOrNothing(); the public twin below must pass the same test.
    ''' </summary>
    Private Function IYesNoResult_throwIfTrueOrNothing() As IYesNoResult Implements IYesNoResult.throwIfTrueOrNothing
        Return throwWhen(Of IYesNoResult)(isTrueOrNothing())
    End Function
    Public Shadows Function throwIfTrueOrNothing() As YesNoResult
        Return throwWhen(Of YesNoResult)(isTrueOrNothing())
    End Function
    Private Function IYesNoResult_setFalse() As IYesNoResult Implements IYesNoResult.setFalse
        Return setBitSelf(Of IYesNoResult)(cFalse)
    End Function
    Public Shadows Function setFalse() As YesNoResult
        Return setBitSelf(Of YesNoResult)(cFalse)
    End Function
    Private Function IYesNoResult_setTrue() As IYesNoResult Implements IYesNoResult.setTrue
        Return setBitSelf(Of IYesNoResult)(cTrue)
    End Function
    Public Shadows Function setTrue() As YesNoResult
        Return setBitSelf(Of YesNoResult)(cTrue)
    End Function
    Private Function IYesNoResult_setNothing() As IYesNoResult Implements IYesNoResult.setNothing
        Return setBitSelf(Of IYesNoResult)(cNothing)
    End Function
    ''' <summary>
    ''' Public setNothing for the untyped yes/no class, storing cNothing through setBitSelf like the
    ''' interface version.
    ''' </summary>
    Public Shadows Function setNothing() As YesNoResult
        Return setBitSelf(Of YesNoResult)(cNothing)
    End Function
    ''' <summary>
    ''' nothingAs gets cTrue; nothingAsFalse below differs only in passing cFalse.
    ''' </summary>
    Private Function IYesNoResult_nothingAsTrue() As IYesNoResult Implements IYesNoResult.nothingAsTrue
        Return nothingAs(Of IYesNoResult)(cTrue)
    End Function
    Public Shadows Function nothingAsTrue() As YesNoResult
        Return nothingAs(Of YesNoResult)(cTrue)
    End Function
    Private Function IYesNoResult_nothingAsFalse() As IYesNoResult Implements IYesNoResult.nothingAsFalse
        Return nothingAs(Of IYesNoResult)(cFalse)
    End Function
    Public Shadows Function nothingAsFalse() As YesNoResult
        Return nothingAs(Of YesNoResult)(cFalse)
    End Function
    ''' <summary>
    ''' Constant True gate, so doWhen is entered without any state test.
    ''' </summary>
    Private Function IYesNoResult_nextDo(pHandler As Action(Of IYesNoResult)) As IYesNoResult Implements IYesNoResult.nextDo
        Return doWhen(True, pHandler)
    End Function
    Public Shadows Function nextDo(pHandler As Action(Of YesNoResult)) As YesNoResult
        Return doWhen(True, pHandler)
    End Function
    Private Function IYesNoResult_nextResult(pHandler As Func(Of IYesNoResult, IYesNoResult)) As IYesNoResult Implements IYesNoResult.nextResult
        Return nextWhen(True, pHandler)
    End Function
    Public Shadows Function nextResult(pHandler As Func(Of YesNoResult, YesNoResult)) As YesNoResult
        Return nextWhen(True, pHandler)
    End Function
    ''' <summary>
    ''' isTrue() is fixed before nextWhen runs the handler.
    ''' </summary>
    Private Function IYesNoResult_trueNextResult(pHandler As Func(Of IYesNoResult, IYesNoResult)) As IYesNoResult Implements IYesNoResult.trueNextResult
        Return nextWhen(isTrue(), pHandler)
    End Function
    Public Shadows Function trueNextResult(pHandler As Func(Of YesNoResult, YesNoResult)) As YesNoResult
        Return nextWhen(isTrue(), pHandler)
    End Function
    Private Function IYesNoResult_trueOrNothingNextResult(pHandler As Func(Of IYesNoResult, IYesNoResult)) As IYesNoResult Implements IYesNoResult.trueOrNothingNextResult
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Shadows Function trueOrNothingNextResult(pHandler As Func(Of YesNoResult, YesNoResult)) As YesNoResult
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function IYesNoResult_falseNextResult(pHandler As Func(Of IYesNoResult, IYesNoResult)) As IYesNoResult Implements IYesNoResult.falseNextResult
        Return nextWhen(isFalse(), pHandler)
    End Function
    Public Shadows Function falseNextResult(pHandler As Func(Of YesNoResult, YesNoResult)) As YesNoResult
        Return nextWhen(isFalse(), pHandler)
    End Function
    Private Function IYesNoResult_falseOrNothingNextResult(pHandler As Func(Of IYesNoResult, IYesNoResult)) As IYesNoResult Implements IYesNoResult.falseOrNothingNextResult
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Shadows Function falseOrNothingNextResult(pHandler As Func(Of YesNoResult, YesNoResult)) As YesNoResult
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Gate isNothing() for the Func form; the Action form nothingNext uses the same test.
    ''' </summary>
    Private Function IYesNoResult_nothingNextResult(pHandler As Func(Of IYesNoResult, IYesNoResult)) As IYesNoResult Implements IYesNoResult.nothingNextResult
        Return nextWhen(isNothing(), pHandler)
    End Function
    Public Shadows Function nothingNextResult(pHandler As Func(Of YesNoResult, YesNoResult)) As YesNoResult
        Return nextWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Action form with the isTrue() gate, handled by doWhen.
    ''' </summary>
    Private Function IYesNoResult_trueNext(pHandler As Action(Of IYesNoResult)) As IYesNoResult Implements IYesNoResult.trueNext
        Return doWhen(isTrue(), pHandler)
    End Function
    Public Shadows Function trueNext(pHandler As Action(Of YesNoResult)) As YesNoResult
        Return doWhen(isTrue(), pHandler)
    End Function
    Private Function IYesNoResult_trueOrNothingNext(pHandler As Action(Of IYesNoResult)) As IYesNoResult Implements IYesNoResult.trueOrNothingNext
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Shadows Function trueOrNothingNext(pHandler As Action(Of YesNoResult)) As YesNoResult
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function IYesNoResult_falseNext(pHandler As Action(Of IYesNoResult)) As IYesNoResult Implements IYesNoResult.falseNext
        Return doWhen(isFalse(), pHandler)
    End Function
    Public Shadows Function falseNext(pHandler As Action(Of YesNoResult)) As YesNoResult
        Return doWhen(isFalse(), pHandler)
    End Function
    Private Function IYesNoResult_falseOrNothingNext(pHandler As Action(Of IYesNoResult)) As IYesNoResult Implements IYesNoResult.falseOrNothingNext
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Shadows Function falseOrNothingNext(pHandler As Action(Of YesNoResult)) As YesNoResult
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    Private Function IYesNoResult_nothingNext(pHandler As Action(Of IYesNoResult)) As IYesNoResult Implements IYesNoResult.nothingNext
        Return doWhen(isNothing(), pHandler)
    End Function
    Public Shadows Function nothingNext(pHandler As Action(Of YesNoResult)) As YesNoResult
        Return doWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' With two handlers the default emIgnore tells resultNextAs how to treat a nothing state.
    ''' </summary>
    Private Function IYesNoResult_resultNext(pYesHandler As Action(Of IYesNoResult), pNoHandler As Action(Of IYesNoResult), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As IYesNoResult Implements IYesNoResult.resultNext
        Return resultNextAs(pYesHandler, pNoHandler, pNothingAs)
    End Function
    Public Shadows Function resultNext(pYesHandler As Action(Of YesNoResult), pNoHandler As Action(Of YesNoResult), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As YesNoResult
        Return resultNextAs(pYesHandler, pNoHandler, pNothingAs)
    End Function
    ''' <summary>
    ''' Third handler in the third position, as in the typed class, going to resultNextBy.
    ''' </summary>
    Private Function IYesNoResult_resultNext(pYesHandler As Action(Of IYesNoResult), pNoHandler As Action(Of IYesNoResult), pUnknowHandler As Action(Of IYesNoResult)) As IYesNoResult Implements IYesNoResult.resultNext
        Return resultNextBy(pYesHandler, pNoHandler, pUnknowHandler)
    End Function
    Public Shadows Function resultNext(pYesHandler As Action(Of YesNoResult), pNoHandler As Action(Of YesNoResult), pUnknowHandler As Action(Of YesNoResult)) As YesNoResult
        Return resultNextBy(pYesHandler, pNoHandler, pUnknowHandler)
    End Function
    ''' <summary>
    ''' Converts from yes/no to the untyped success/fail family through convertTo(Of
    ''' SuccessFailResult).
    ''' </summary>
    Private Function IYesNoResult_toISuccessFailResult() As ISuccessFailResult Implements IYesNoResult.toISuccessFailResult
        Return convertTo(Of SuccessFailResult)()
    End Function
    ''' <summary>
    ''' Same conversion toward the untyped OK/cancel family.
    ''' </summary>
    Private Function IYesNoResult_toIOKCancelResult() As IOKCancelResult Implements IYesNoResult.toIOKCancelResult
        Return convertTo(Of OKCancelResult)()
    End Function
    ''' <summary>
    ''' The method's own TValue picks the value type; with no value argument, the new mValue is
    ''' whatever convertTo leaves.
    ''' </summary>
    Private Function IYesNoResult_toIYesNoResult(Of TValue)() As IYesNoResult(Of TValue) Implements IYesNoResult.toIYesNoResult
        Return convertTo(Of YesNoResult(Of TValue))()
    End Function
    ''' <summary>
    ''' Converts first and assigns after, so pValue overrides anything convertTo put into mValue.
    ''' With the two steps reversed, pValue would be lost whenever convertTo sets mValue.
    ''' </summary>
    Private Function IYesNoResult_toIYesNoResult(Of TValue)(pValue As TValue) As IYesNoResult(Of TValue) Implements IYesNoResult.toIYesNoResult
        Dim lResult = convertTo(Of YesNoResult(Of TValue))()
        ' The write goes to lResult, the converted object, and leaves this instance unchanged;
        ' lResult is typed as the class, and the return widens it to the interface.
        lResult.mValue = pValue
        Return lResult
    End Function
End Class

Partial Public Class OKCancelResult(Of TValue)
    Implements IOKCancelResult(Of TValue)
    ''' <summary>
    ''' Same twin pattern as the other typed families; the Implements line above is what lets the
    ''' other families' conversions return OKCancelResult(Of TValue) as IOKCancelResult(Of TValue).
    ''' </summary>
    Private Function IOKCancelResultT_toReversal() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).toReversal
        Return reversal(Of IOKCancelResult(Of TValue))()
    End Function
    ''' <summary>
    ''' Overloads, as in the other typed classes, so only an inherited toReversal with this exact
    ''' signature is hidden.
    ''' </summary>
    Public Overloads Function toReversal() As OKCancelResult(Of TValue)
        Return reversal(Of OKCancelResult(Of TValue))()
    End Function
    ''' <summary>
    ''' Returns Me typed as the interface.
    ''' </summary>
    Private Function IOKCancelResultT_getSelf() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).getSelf
        Return Me
    End Function
    ''' <summary>
    ''' newSelf supplies the new object; the interface type argument only sets the static type.
    ''' </summary>
    Private Function IOKCancelResultT_getNew() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).getNew
        Return newSelf(Of IOKCancelResult(Of TValue))()
    End Function
    Public Overloads Function getNew() As OKCancelResult(Of TValue)
        Return newSelf(Of OKCancelResult(Of TValue))()
    End Function
    ''' <summary>
    ''' isFalse() is computed at the call and handed to throwWhen.
    ''' </summary>
    Private Function IOKCancelResultT_throwIfFalse() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).throwIfFalse
        Return throwWhen(Of IOKCancelResult(Of TValue))(isFalse())
    End Function
    Public Overloads Function throwIfFalse() As OKCancelResult(Of TValue)
        Return throwWhen(Of OKCancelResult(Of TValue))(isFalse())
    End Function
    Private Function IOKCancelResultT_throwIfFalseOrNothing() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).throwIfFalseOrNothing
        Return throwWhen(Of IOKCancelResult(Of TValue))(isFalseOrNothing())
    End Function
    Public Overloads Function throwIfFalseOrNothing() As OKCancelResult(Of TValue)
        Return throwWhen(Of OKCancelResult(Of TValue))(isFalseOrNothing())
    End Function
    Private Function IOKCancelResultT_throwIfTrue() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).throwIfTrue
        Return throwWhen(Of IOKCancelResult(Of TValue))(isTrue())
    End Function
    Public Overloads Function throwIfTrue() As OKCancelResult(Of TValue)
        Return throwWhen(Of OKCancelResult(Of TValue))(isTrue())
    End Function
    ''' <summary>
    ''' Wider isTrueOrNothing() gate; the Boolean is fixed before throwWhen is entered.
    ''' </summary>
    Private Function IOKCancelResultT_throwIfTrueOrNothing() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).throwIfTrueOrNothing
        Return throwWhen(Of IOKCancelResult(Of TValue))(isTrueOrNothing())
    End Function
    Public Overloads Function throwIfTrueOrNothing() As OKCancelResult(Of TValue)
        Return throwWhen(Of OKCancelResult(Of TValue))(isTrueOrNothing())
    End Function
    ''' <summary>
    ''' cFalse, the same constant name used by the other families, decides the stored state.
    ''' </summary>
    Private Function IOKCancelResultT_setFalse() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).setFalse
        Return setBitSelf(Of IOKCancelResult(Of TValue))(cFalse)
    End Function
    Public Overloads Function setFalse() As OKCancelResult(Of TValue)
        Return setBitSelf(Of OKCancelResult(Of TValue))(cFalse)
    End Function
    Private Function IOKCancelResultT_setTrue() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).setTrue
        Return setBitSelf(Of IOKCancelResult(Of TValue))(cTrue)
    End Function
    Public Overloads Function setTrue() As OKCancelResult(Of TValue)
        Return setBitSelf(Of OKCancelResult(Of TValue))(cTrue)
    End Function
    Private Function IOKCancelResultT_setNothing() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).setNothing
        Return setBitSelf(Of IOKCancelResult(Of TValue))(cNothing)
    End Function
    ''' <summary>
    ''' Public setNothing twin, as in the yes/no family.
    ''' </summary>
    Public Overloads Function setNothing() As OKCancelResult(Of TValue)
        Return setBitSelf(Of OKCancelResult(Of TValue))(cNothing)
    End Function
    ''' <summary>
    ''' cTrue is the state nothingAs should use for a nothing result.
    ''' </summary>
    Private Function IOKCancelResultT_nothingAsTrue() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).nothingAsTrue
        Return nothingAs(Of IOKCancelResult(Of TValue))(cTrue)
    End Function
    Public Overloads Function nothingAsTrue() As OKCancelResult(Of TValue)
        Return nothingAs(Of OKCancelResult(Of TValue))(cTrue)
    End Function
    Private Function IOKCancelResultT_nothingAsFalse() As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).nothingAsFalse
        Return nothingAs(Of IOKCancelResult(Of TValue))(cFalse)
    End Function
    Public Overloads Function nothingAsFalse() As OKCancelResult(Of TValue)
        Return nothingAs(Of OKCancelResult(Of TValue))(cFalse)
    End Function
    ''' <summary>
    ''' Constant True gate: the handler's selection does not depend on the state.
    ''' </summary>
    Private Function IOKCancelResultT_nextDo(pHandler As Action(Of IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).nextDo
        Return doWhen(True, pHandler)
    End Function
    Public Overloads Function nextDo(pHandler As Action(Of OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return doWhen(True, pHandler)
    End Function
    ''' <summary>
    ''' Func form with the constant gate; nextWhen decides whether the handler's result replaces
    ''' this object in the chain.
    ''' </summary>
    Private Function IOKCancelResultT_nextResult(pHandler As Func(Of IOKCancelResult(Of TValue), IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).nextResult
        Return nextWhen(True, pHandler)
    End Function
    Public Overloads Function nextResult(pHandler As Func(Of OKCancelResult(Of TValue), OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return nextWhen(True, pHandler)
    End Function
    ''' <summary>
    ''' isTrue() is read before nextWhen starts.
    ''' </summary>
    Private Function IOKCancelResultT_trueNextResult(pHandler As Func(Of IOKCancelResult(Of TValue), IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).trueNextResult
        Return nextWhen(isTrue(), pHandler)
    End Function
    Public Overloads Function trueNextResult(pHandler As Func(Of OKCancelResult(Of TValue), OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return nextWhen(isTrue(), pHandler)
    End Function
    Private Function IOKCancelResultT_trueOrNothingNextResult(pHandler As Func(Of IOKCancelResult(Of TValue), IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).trueOrNothingNextResult
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Overloads Function trueOrNothingNextResult(pHandler As Func(Of OKCancelResult(Of TValue), OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function IOKCancelResultT_falseNextResult(pHandler As Func(Of IOKCancelResult(Of TValue), IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).falseNextResult
        Return nextWhen(isFalse(), pHandler)
    End Function
    Public Overloads Function falseNextResult(pHandler As Func(Of OKCancelResult(Of TValue), OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return nextWhen(isFalse(), pHandler)
    End Function
    Private Function IOKCancelResultT_falseOrNothingNextResult(pHandler As Func(Of IOKCancelResult(Of TValue), IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).falseOrNothingNextResult
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Overloads Function falseOrNothingNextResult(pHandler As Func(Of OKCancelResult(Of TValue), OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Gate isNothing() for the Func form.
    ''' </summary>
    Private Function IOKCancelResultT_nothingNextResult(pHandler As Func(Of IOKCancelResult(Of TValue), IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).nothingNextResult
        Return nextWhen(isNothing(), pHandler)
    End Function
    Public Overloads Function nothingNextResult(pHandler As Func(Of OKCancelResult(Of TValue), OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return nextWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Action form with the isTrue() gate.
    ''' </summary>
    Private Function IOKCancelResultT_trueNext(pHandler As Action(Of IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).trueNext
        Return doWhen(isTrue(), pHandler)
    End Function
    Public Overloads Function trueNext(pHandler As Action(Of OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return doWhen(isTrue(), pHandler)
    End Function
    Private Function IOKCancelResultT_trueOrNothingNext(pHandler As Action(Of IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).trueOrNothingNext
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Overloads Function trueOrNothingNext(pHandler As Action(Of OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function IOKCancelResultT_falseNext(pHandler As Action(Of IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).falseNext
        Return doWhen(isFalse(), pHandler)
    End Function
    Public Overloads Function falseNext(pHandler As Action(Of OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return doWhen(isFalse(), pHandler)
    End Function
    Private Function IOKCancelResultT_falseOrNothingNext(pHandler As Action(Of IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).falseOrNothingNext
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Overloads Function falseOrNothingNext(pHandler As Action(Of OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    Private Function IOKCancelResultT_nothingNext(pHandler As Action(Of IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).nothingNext
        Return doWhen(isNothing(), pHandler)
    End Function
    Public Overloads Function nothingNext(pHandler As Action(Of OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return doWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' pOKHandler and pCancelHandler fill the first two positions; with two arguments, pNothingAs
    ''' is emIgnore.
    ''' </summary>
    Private Function IOKCancelResultT_resultNext(pOKHandler As Action(Of IOKCancelResult(Of TValue)), pCancelHandler As Action(Of IOKCancelResult(Of TValue)), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).resultNext
        Return resultNextAs(pOKHandler, pCancelHandler, pNothingAs)
    End Function
    Public Overloads Function resultNext(pOKHandler As Action(Of OKCancelResult(Of TValue)), pCancelHandler As Action(Of OKCancelResult(Of TValue)), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As OKCancelResult(Of TValue)
        Return resultNextAs(pOKHandler, pCancelHandler, pNothingAs)
    End Function
    ''' <summary>
    ''' pUnknownHandler fills the third position passed to resultNextBy, as the third handler does
    ''' in the other families.
    ''' </summary>
    Private Function IOKCancelResultT_resultNext(pOKHandler As Action(Of IOKCancelResult(Of TValue)), pCancelHandler As Action(Of IOKCancelResult(Of TValue)), pUnknownHandler As Action(Of IOKCancelResult(Of TValue))) As IOKCancelResult(Of TValue) Implements IOKCancelResult(Of TValue).resultNext
        Return resultNextBy(pOKHandler, pCancelHandler, pUnknownHandler)
    End Function
    Public Overloads Function resultNext(pOKHandler As Action(Of OKCancelResult(Of TValue)), pCancelHandler As Action(Of OKCancelResult(Of TValue)), pUnknownHandler As Action(Of OKCancelResult(Of TValue))) As OKCancelResult(Of TValue)
        Return resultNextBy(pOKHandler, pCancelHandler, pUnknownHandler)
    End Function
    ''' <summary>
    ''' Private explicit property backed by this class's mValue member, shared by the interface and
    ''' class views.
    ''' </summary>
    Private Property IOKCancelResultT_mValue As TValue Implements IOKCancelResult(Of TValue).mValue
        Get
            Return mValue
        End Get
        Set(value As TValue)
            ' Stores the value as given, with no check.
            mValue = value
        End Set
    End Property
    ''' <summary>
    ''' Converts to the untyped OKCancelResult, dropping TValue from the returned type.
    ''' </summary>
    Private Function IOKCancelResultT_toIOKCancelResult() As IOKCancelResult Implements IOKCancelResult(Of TValue).toIOKCancelResult
        Return convertTo(Of OKCancelResult)()
    End Function
    ''' <summary>
    ''' Conversion across families that keeps TValue, with the concrete class widened to the
    ''' interface on return.
    ''' </summary>
    Private Function IOKCancelResultT_toISuccessFailResultT() As ISuccessFailResult(Of TValue) Implements IOKCancelResult(Of TValue).toISuccessFailResultT
        Return convertTo(Of SuccessFailResult(Of TValue))()
    End Function
    ''' <summary>
    ''' Same pattern toward YesNoResult(Of TValue).
    ''' </summary>
    Private Function IOKCancelResultT_toIYesNoResultT() As IYesNoResult(Of TValue) Implements IOKCancelResult(Of TValue).toIYesNoResultT
        Return convertTo(Of YesNoResult(Of TValue))()
    End Function
    ''' <summary>
    ''' TValue2 keeps the target's value type apart from the class's TValue; the object is converted
    ''' first and given pValue after, as in the yes/no family.
    ''' </summary>
    Private Function IOKCancelResultT_toIOKCancelResultT(Of TValue2)(pValue As TValue2) As IOKCancelResult(Of TValue2) Implements IOKCancelResult(Of TValue).toIOKCancelResultT
        Dim lResult = convertTo(Of OKCancelResult(Of TValue2))()
        ' Assigns on the new object only. For example, converting an OKCancelResult(Of Integer)
        ' with TValue2 = String and pValue "x" yields an OKCancelResult(Of String) whose mValue is
        ' "x", while this instance's Integer value is untouched.
        lResult.mValue = pValue
        Return lResult
    End Function
End Class

Partial Public Class OKCancelResult
    Implements IOKCancelResult
    ''' <summary>
    ''' Untyped OK/cancel class: the same pairing, with the Implements line above declared in this
    ''' partial.
    ''' </summary>
    Private Function IOKCancelResult_toReversal() As IOKCancelResult Implements IOKCancelResult.toReversal
        Return reversal(Of IOKCancelResult)()
    End Function
    ''' <summary>
    ''' Shadows hides any inherited toReversal by name, as in the other untyped classes.
    ''' </summary>
    Public Shadows Function toReversal() As OKCancelResult
        Return reversal(Of OKCancelResult)()
    End Function
    ''' <summary>
    ''' Returns this instance as the interface.
    ''' </summary>
    Private Function IOKCancelResult_getSelf() As IOKCancelResult Implements IOKCancelResult.getSelf
        Return Me
    End Function
    ''' <summary>
    ''' newSelf builds the object returned through the interface.
    ''' </summary>
    Private Function IOKCancelResult_getNew() As IOKCancelResult Implements IOKCancelResult.getNew
        Return newSelf(Of IOKCancelResult)()
    End Function
    Public Shadows Function getNew() As OKCancelResult
        Return newSelf(Of OKCancelResult)()
    End Function
    ''' <summary>
    ''' The isFalse() result is the only state information throwWhen receives.
    ''' </summary>
    Private Function IOKCancelResult_throwIfFalse() As IOKCancelResult Implements IOKCancelResult.throwIfFalse
        Return throwWhen(Of IOKCancelResult)(isFalse())
    End Function
    Public Shadows Function throwIfFalse() As OKCancelResult
        Return throwWhen(Of OKCancelResult)(isFalse())
    End Function
    Private Function IOKCancelResult_throwIfFalseOrNothing() As IOKCancelResult Implements IOKCancelResult.throwIfFalseOrNothing
        Return throwWhen(Of IOKCancelResult)(isFalseOrNothing())
    End Function
    Public Shadows Function throwIfFalseOrNothing() As OKCancelResult
        Return throwWhen(Of OKCancelResult)(isFalseOrNothing())
    End Function
    Private Function IOKCancelResult_throwIfTrue() As IOKCancelResult Implements IOKCancelResult.throwIfTrue
        Return throwWhen(Of IOKCancelResult)(isTrue())
    End Function
    Public Shadows Function throwIfTrue() As OKCancelResult
        Return throwWhen(Of OKCancelResult)(isTrue())
    End Function
    Private Function IOKCancelResult_throwIfTrueOrNothing() As IOKCancelResult Implements IOKCancelResult.throwIfTrueOrNothing
        Return throwWhen(Of IOKCancelResult)(isTrueOrNothing())
    End Function
    Public Shadows Function throwIfTrueOrNothing() As OKCancelResult
        Return throwWhen(Of OKCancelResult)(isTrueOrNothing())
    End Function
    ''' <summary>
    ''' cFalse decides the stored state, as in every family.
    ''' </summary>
    Private Function IOKCancelResult_setFalse() As IOKCancelResult Implements IOKCancelResult.setFalse
        Return setBitSelf(Of IOKCancelResult)(cFalse)
    End Function
    Public Shadows Function setFalse() As OKCancelResult
        Return setBitSelf(Of OKCancelResult)(cFalse)
    End Function
    Private Function IOKCancelResult_setTrue() As IOKCancelResult Implements IOKCancelResult.setTrue
        Return setBitSelf(Of IOKCancelResult)(cTrue)
    End Function
    Public Shadows Function setTrue() As OKCancelResult
        Return setBitSelf(Of OKCancelResult)(cTrue)
    End Function
    Private Function IOKCancelResult_setNothing() As IOKCancelResult Implements IOKCancelResult.setNothing
        Return setBitSelf(Of IOKCancelResult)(cNothing)
    End Function
    ''' <summary>
    ''' Public setNothing for the untyped OK/cancel class.
    ''' </summary>
    Public Shadows Function setNothing() As OKCancelResult
        Return setBitSelf(Of OKCancelResult)(cNothing)
    End Function
    ''' <summary>
    ''' nothingAs gets cTrue; the twin below passes the same constant.
    ''' </summary>
    Private Function IOKCancelResult_nothingAsTrue() As IOKCancelResult Implements IOKCancelResult.nothingAsTrue
        Return nothingAs(Of IOKCancelResult)(cTrue)
    End Function
    Public Shadows Function nothingAsTrue() As OKCancelResult
        Return nothingAs(Of OKCancelResult)(cTrue)
    End Function
    Private Function IOKCancelResult_nothingAsFalse() As IOKCancelResult Implements IOKCancelResult.nothingAsFalse
        Return nothingAs(Of IOKCancelResult)(cFalse)
    End Function
    Public Shadows Function nothingAsFalse() As OKCancelResult
        Return nothingAs(Of OKCancelResult)(cFalse)
    End Function
    ''' <summary>
    ''' Constant True gate before doWhen.
    ''' </summary>
    Private Function IOKCancelResult_nextDo(pHandler As Action(Of IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.nextDo
        Return doWhen(True, pHandler)
    End Function
    Public Shadows Function nextDo(pHandler As Action(Of OKCancelResult)) As OKCancelResult
        Return doWhen(True, pHandler)
    End Function
    Private Function IOKCancelResult_nextResult(pHandler As Func(Of IOKCancelResult, IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.nextResult
        Return nextWhen(True, pHandler)
    End Function
    Public Shadows Function nextResult(pHandler As Func(Of OKCancelResult, OKCancelResult)) As OKCancelResult
        Return nextWhen(True, pHandler)
    End Function
    ''' <summary>
    ''' isTrue() is evaluated before nextWhen can run the handler.
    ''' </summary>
    Private Function IOKCancelResult_trueNextResult(pHandler As Func(Of IOKCancelResult, IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.trueNextResult
        Return nextWhen(isTrue(), pHandler)
    End Function
    Public Shadows Function trueNextResult(pHandler As Func(Of OKCancelResult, OKCancelResult)) As OKCancelResult
        Return nextWhen(isTrue(), pHandler)
    End Function
    Private Function IOKCancelResult_trueOrNothingNextResult(pHandler As Func(Of IOKCancelResult, IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.trueOrNothingNextResult
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Shadows Function trueOrNothingNextResult(pHandler As Func(Of OKCancelResult, OKCancelResult)) As OKCancelResult
        Return nextWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function IOKCancelResult_falseNextResult(pHandler As Func(Of IOKCancelResult, IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.falseNextResult
        Return nextWhen(isFalse(), pHandler)
    End Function
    Public Shadows Function falseNextResult(pHandler As Func(Of OKCancelResult, OKCancelResult)) As OKCancelResult
        Return nextWhen(isFalse(), pHandler)
    End Function
    Private Function IOKCancelResult_falseOrNothingNextResult(pHandler As Func(Of IOKCancelResult, IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.falseOrNothingNextResult
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Shadows Function falseOrNothingNextResult(pHandler As Func(Of OKCancelResult, OKCancelResult)) As OKCancelResult
        Return nextWhen(isFalseOrNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Func form gated on isNothing().
    ''' </summary>
    Private Function IOKCancelResult_nothingNextResult(pHandler As Func(Of IOKCancelResult, IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.nothingNextResult
        Return nextWhen(isNothing(), pHandler)
    End Function
    Public Shadows Function nothingNextResult(pHandler As Func(Of OKCancelResult, OKCancelResult)) As OKCancelResult
        Return nextWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Action form with the isTrue() gate.
    ''' </summary>
    Private Function IOKCancelResult_trueNext(pHandler As Action(Of IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.trueNext
        Return doWhen(isTrue(), pHandler)
    End Function
    Public Shadows Function trueNext(pHandler As Action(Of OKCancelResult)) As OKCancelResult
        Return doWhen(isTrue(), pHandler)
    End Function
    Private Function IOKCancelResult_trueOrNothingNext(pHandler As Action(Of IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.trueOrNothingNext
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Public Shadows Function trueOrNothingNext(pHandler As Action(Of OKCancelResult)) As OKCancelResult
        Return doWhen(isTrueOrNothing(), pHandler)
    End Function
    Private Function IOKCancelResult_falseNext(pHandler As Action(Of IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.falseNext
        Return doWhen(isFalse(), pHandler)
    End Function
    Public Shadows Function falseNext(pHandler As Action(Of OKCancelResult)) As OKCancelResult
        Return doWhen(isFalse(), pHandler)
    End Function
    Private Function IOKCancelResult_falseOrNothingNext(pHandler As Action(Of IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.falseOrNothingNext
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    Public Shadows Function falseOrNothingNext(pHandler As Action(Of OKCancelResult)) As OKCancelResult
        Return doWhen(isFalseOrNothing(), pHandler)
    End Function
    Private Function IOKCancelResult_nothingNext(pHandler As Action(Of IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.nothingNext
        Return doWhen(isNothing(), pHandler)
    End Function
    Public Shadows Function nothingNext(pHandler As Action(Of OKCancelResult)) As OKCancelResult
        Return doWhen(isNothing(), pHandler)
    End Function
    ''' <summary>
    ''' Two handlers plus the EMNothingAs default emIgnore, passed to resultNextAs.
    ''' </summary>
    Private Function IOKCancelResult_resultNext(pOKHandler As Action(Of IOKCancelResult), pCancelHandler As Action(Of IOKCancelResult), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As IOKCancelResult Implements IOKCancelResult.resultNext
        Return resultNextAs(pOKHandler, pCancelHandler, pNothingAs)
    End Function
    Public Shadows Function resultNext(pOKHandler As Action(Of OKCancelResult), pCancelHandler As Action(Of OKCancelResult), Optional pNothingAs As EMNothingAs = EMNothingAs.emIgnore) As OKCancelResult
        Return resultNextAs(pOKHandler, pCancelHandler, pNothingAs)
    End Function
    ''' <summary>
    ''' Three handlers passed to resultNextBy; the third is the one for the remaining state.
    ''' </summary>
    Private Function IOKCancelResult_resultNext(pOKHandler As Action(Of IOKCancelResult), pCancelHandler As Action(Of IOKCancelResult), pUnknowHandler As Action(Of IOKCancelResult)) As IOKCancelResult Implements IOKCancelResult.resultNext
        Return resultNextBy(pOKHandler, pCancelHandler, pUnknowHandler)
    End Function
    Public Shadows Function resultNext(pOKHandler As Action(Of OKCancelResult), pCancelHandler As Action(Of OKCancelResult), pUnknowHandler As Action(Of OKCancelResult)) As OKCancelResult
        Return resultNextBy(pOKHandler, pCancelHandler, pUnknowHandler)
    End Function
    ''' <summary>
    ''' Converts from OK/cancel to the untyped success/fail family through convertTo.
    ''' </summary>
    Private Function IOKCancelResult_toISuccessFailResult() As ISuccessFailResult Implements IOKCancelResult.toISuccessFailResult
        Return convertTo(Of SuccessFailResult)()
    End Function
    ''' <summary>
    ''' Converts to the untyped yes/no family through convertTo.
    ''' </summary>
    Private Function IOKCancelResult_toIYesNoResult() As IYesNoResult Implements IOKCancelResult.toIYesNoResult
        Return convertTo(Of YesNoResult)()
    End Function
    ''' <summary>
    ''' The method's own TValue sets the value type; no value is given, so mValue is what convertTo
    ''' leaves.
    ''' </summary>
    Private Function IOKCancelResult_toIOKCancelResultT(Of TValue)() As IOKCancelResult(Of TValue) Implements IOKCancelResult.toIOKCancelResultT
        Return convertTo(Of OKCancelResult(Of TValue))()
    End Function
    ''' <summary>
    ''' Converts first and assigns pValue after, so the given value wins over anything convertTo
    ''' copied into mValue.
    ''' </summary>
    Private Function IOKCancelResult_toIOKCancelResultT(Of TValue)(pValue As TValue) As IOKCancelResult(Of TValue) Implements IOKCancelResult.toIOKCancelResultT
        Dim lResult = convertTo(Of OKCancelResult(Of TValue))()
        ' The assignment targets the converted object, so this instance's own state is unchanged
        ' by it.
        lResult.mValue = pValue
        Return lResult
    End Function
End Class
End Namespace
