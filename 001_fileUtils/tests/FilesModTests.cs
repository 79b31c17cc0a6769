/*
 * Tests FilesMod.CreateFileList against a temporary tree of five files in three folders, which is
 * built fresh for each test and deleted afterward. The results come back as Hashtable keys holding
 * full paths. Names turns them into sorted root-relative names with forward slashes, so the
 * assertions hold on any platform.
 */
using System;
using System.Collections;
using System.IO;
using System.Linq;
using fileUtils;
using Xunit;

public class FilesModTests : IDisposable
{
	/// <summary>
	/// Each test instance gets its own uniquely named folder, so repeated or parallel runs never
	/// share files.
	/// </summary>
	private readonly string root = Path.Combine(Path.GetTempPath(), "filesmod-" + Guid.NewGuid().ToString("N"));

	public FilesModTests()
	{
		Directory.CreateDirectory(Path.Combine(root, "sub", "deep"));
		foreach (var f in new[] { "a.txt", "b.doc", "sub/c.txt", "sub/d.log", "sub/deep/e.txt" })
			File.WriteAllText(Path.Combine(root, f), f);
	}

	/// <summary>
	/// Deleting recursively removes the whole tree, subfolders included.
	/// </summary>
	public void Dispose() => Directory.Delete(root, true);

	/// <summary>
	/// Skipping root.Length + 1 characters drops the root and its separator, so root/sub/c.txt
	/// becomes sub/c.txt.
	/// </summary>
	private string[] Names(Hashtable files) =>
		files.Keys.Cast<string>().Select(p => p.Substring(root.Length + 1).Replace('\\', '/')).OrderBy(n => n).ToArray();

	[Fact]
	public void OnePatternWithAndWithoutSubfolders()
	{
		Hashtable dirs = new Hashtable(), files = new Hashtable();
		FilesMod.CreateFileList(root, "*.txt", ref dirs, ref files, true);
		Assert.Equal(new[] { "a.txt", "sub/c.txt", "sub/deep/e.txt" }, Names(files));
		Assert.Empty(dirs);
		Assert.True(Path.IsPathRooted((string)files.Keys.Cast<object>().First()));

		dirs = new Hashtable(); files = new Hashtable();
		FilesMod.CreateFileList(root, "*.txt", ref dirs, ref files, false);
		Assert.Equal(new[] { "a.txt" }, Names(files));
		// Without recursion, the immediate subfolder is recorded in dirs instead of being
		// searched.
		Assert.Equal(new[] { Path.Combine(root, "sub") }, dirs.Keys.Cast<string>().ToArray());
	}

	[Fact]
	public void SeveralPatternsWithAndWithoutSubfolders()
	{
		Hashtable dirs = new Hashtable(), files = new Hashtable();
		FilesMod.CreateFileList(root, new[] { "*.txt", "*.log" }, ref dirs, ref files, true);
		Assert.Equal(new[] { "a.txt", "sub/c.txt", "sub/d.log", "sub/deep/e.txt" }, Names(files));

		dirs = new Hashtable(); files = new Hashtable();
		FilesMod.CreateFileList(root, new[] { "*.doc", "*.txt" }, ref dirs, ref files, false);
		Assert.Equal(new[] { "a.txt", "b.doc" }, Names(files));

		// a.txt matches both patterns: it is listed once and the subfolders are still walked
		dirs = new Hashtable(); files = new Hashtable();
		FilesMod.CreateFileList(root, new[] { "*.txt", "a.*" }, ref dirs, ref files, true);
		Assert.Equal(new[] { "a.txt", "sub/c.txt", "sub/deep/e.txt" }, Names(files));
	}
}
