/*
 * Declares a public Orders class in the JalroTor namespace that has no members.
 */
namespace JalroTor
{
    public class Orders
    {
    }
}
