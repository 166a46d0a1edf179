// Stand-in of the commercial ZipForge component, which no registry here serves: the type the updater declares,
// its OnOverallProgress event and the two enums the handler names. It does no archiving.
using System;

namespace ComponentAce.Compression.Archiver
{
    public enum ProcessOperation { Add, Extract, Delete, Test, Rename, ChangeAttr, Merge }

    public enum ProgressPhase { Start, Process, End }
}

namespace ComponentAce.Compression.ZipForge
{
    public delegate void OnOverallProgressDelegate(object sender, int progress, TimeSpan timeElapsed, TimeSpan timeLeft,
        ComponentAce.Compression.Archiver.ProcessOperation operation, ComponentAce.Compression.Archiver.ProgressPhase progressPhase, ref bool cancel);

    public class ZipForge
    {
        public event OnOverallProgressDelegate OnOverallProgress;
    }
}
