/*
 * Holds the caption and message shown when another user's concurrent update stops a record from
 * being saved.
 */
namespace QuameRia
{
    public class MyGlobals
    {
        public const string Concurrency_Msg = "Another User is currently updating this record so this update will not be saved.\r\n\r\n It is recommended that you close down the current process, investigate the changes made by your co-worker and try again";

        public const string Concurrency_Title = "Concurrency Error";
    }
}
