// Stand-in for AudioGenie2, written from RenleLor's callers: only the members it uses, over TagLibSharp.
using System;

public class AudioGenie2
{
    TagLib.Tag tag;
    TagLib.Properties props;

    // Stored only: the stand-in shows no pop-up.
    public void DisablePopupKey(string key) { }

    /// <summary>Reads tags and stream properties of the file; returns its format ("" when unreadable).</summary>
    public string AUDIOAnalyzeFile(string fileName)
    {
        tag = null; props = null;
        try
        {
            using (var f = TagLib.File.Create(fileName))
            {
                tag = f.Tag; props = f.Properties;
                return props?.Description ?? "";
            }
        }
        catch (Exception) { return ""; }
    }

    public string AUDIOAlbum => tag?.Album ?? "";
    public string AUDIOArtist => tag?.JoinedPerformers ?? "";
    public string AUDIOGenre => tag?.JoinedGenres ?? "";
    public string AUDIOTitle => tag?.Title ?? "";
    public string AUDIOTrack => tag == null || tag.Track == 0 ? "" : tag.Track.ToString();
    public string AUDIOYear => tag == null || tag.Year == 0 ? "" : tag.Year.ToString();
    /// <summary>kbit/s.</summary>
    public int AUDIOGetBitrate() => props?.AudioBitrate ?? 0;
    /// <summary>Seconds.</summary>
    public double AUDIOGetDuration() => props?.Duration.TotalSeconds ?? 0;
}
