/*
 * Receives timing items to write out, one item per call.
 */
namespace Prinevia.Common.Timing
{
	public interface ITimingWriter
	{
		void Write(TimingItem timingItem);
	}
}
