/*
 * Single-method contract for a unit of work that runs when Execute is called.
 */
namespace Prinevia.Common
{
	public interface ITask
	{
		void Execute();
	}
}
