/*
 * Defines four action stages; None is zero, so it is the default value.
 */
namespace Calleza
{
    public enum ActionKind
    {
        None,
        Start,
        Update,
        Finish
    }
}
