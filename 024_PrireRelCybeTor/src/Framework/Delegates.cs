/*
 * Declares the delegate types the framework uses for UIP completion, function launch, object push,
 * message display and launch callbacks. The class itself holds only these nested types and an
 * empty constructor.
 */
using PrireRel.CybeTor.Framework;

namespace PrireRel.CybeTor.Framework
{
    /// <summary>
    /// Description for Delegates. 
    /// </summary>
    public class Delegates
    {
        public Delegates()
        { }

        public delegate void UIPCompleteEventHandlerDelegate(IUIProcess sender, FunctionCompleteEventArgs args);
        public delegate void UIPLaunchEventHandlerDelegate(IUIProcess sender, LaunchFunctionEventAgrs args);
        public delegate void UIPObjectPushEventHandlerDelegate(IUIProcess sender, ObjectPushEventArgs objects);
        public delegate void DisplayMessageEventHandlerDelegate(DisplayMessageEventArgs args);
        public delegate void UIPCallBackDelegate(FunctionCompleteEventArgs returnValues);
    }
}
