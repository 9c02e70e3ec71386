// Stands in for PC/SC (pcsc-sharp's PCSC namespace): the card status events the eVR reader raises.
namespace PCSC
{
    public delegate void CardInsertedEvent(object sender, CardStatusEventArgs e);
    public delegate void CardRemovedEvent(object sender, CardStatusEventArgs e);

    public class CardStatusEventArgs : System.EventArgs
    {
        public CardStatusEventArgs(string readerName) { ReaderName = readerName; }
        public string ReaderName { get; }
    }
}
