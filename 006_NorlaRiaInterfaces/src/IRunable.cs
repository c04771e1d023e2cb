/*
 * Declares a contract whose implementers expose one parameterless StartRun method returning
 * nothing.
 */
namespace NorlaRia.Interfaces
{
    public interface IRunable
    {

        void StartRun();

    }
}
