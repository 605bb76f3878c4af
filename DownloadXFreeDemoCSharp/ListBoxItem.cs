using System;

namespace DownloadXFreeDemo_CSharp
{
    /// <summary>
    /// An entry of the column and proxy lists: the id that the control takes, and the text that
    /// the list shows.
    /// </summary>
    public class ListBoxItem
    {
        private String text;

        public ListBoxItem(int id, String text)
        {
            Id = id;
            this.text = text;
        }

        public int Id { get; private set; }

        public override String ToString()
        {
            return text;
        }
    }
}
