using System.Collections;
using System.IO;


namespace fileUtils
{
	/// <summary>
	/// Only static members are used, so the constructor is private.
	/// </summary>
	public class FilesMod
	{

		//default constructor, made private since we only want static methods
		private FilesMod()
		{}


		public static void CreateFileList( string p_TargetDir, string p_FilePattern, 
			ref Hashtable p_htDirs, ref Hashtable p_htFiles, bool p_SearchSubdirs )
		{
			/// <summary>
			/// method:		CreateFileList
			/// 
			/// description:	Fills the hashtables with the files and
			///					subdirectories in the target directory
			///
			/// parameters:		string - p_TargetDir  - Target Directory
			///					string - p_FilePattern - Filetype for search
			///					ref Hashtable - p_htDirs - reference to the collection of directory names
			///					ref Hashtable -  p_htFiles - reference to the collection of file names
			///					bool - p_SearchSubdirs - save files in subdirectories (or not)
			/// 
			/// throws:		none
			/// </summary>

			string sTargetDir;

			// p_TargetDir must not be null. This check sits outside the try, so null throws to the
			// caller. An empty string means the current directory.
			if (p_TargetDir.Length != 0)
			{sTargetDir = p_TargetDir;}
			else
			{sTargetDir = Directory.GetCurrentDirectory();}

			// Any failure here returns silently, leaving both tables partly filled.
			try
			{
				//get a list of the files in the target directory
				string[] driveFiles = Directory.GetFiles( sTargetDir, p_FilePattern);

				//get a list of subdirectories in the target directory
				string[] driveDirs = Directory.GetDirectories( sTargetDir );

				for ( int i = 0; i < driveDirs.Length; i++ )
				{
					//Add the items to the dynamic array so we can can keep 
					//track of them separately
					p_htDirs.Add( driveDirs[i], driveDirs[i] );
				}

				for ( int i = 0; i < driveFiles.Length; i++ )
				{
					//Add the items to the dynamic array so we can can keep 
					//track of them separately
					p_htFiles.Add( driveFiles[i],driveFiles[i] );
				}

				// When subfolders are searched, p_htDirs is empty on return. Otherwise it holds
				// the direct subfolders of the target.
				if ( p_SearchSubdirs)
				{
					//Iterate through subdirectories obtaining file and directory names
					//subdirectories will be removed from below collection as they are processed
					while ( p_htDirs.Count > 0 )
					{
						// The walk ends only because IterateDirectories always removes the folder
						// it is given, on success and in its catch. Any new path through it that
						// skips the removal would make this loop spin forever.
						IDictionaryEnumerator myEnumerator = p_htDirs.GetEnumerator();
						myEnumerator.MoveNext();
						// The Hashtable gives no order, so subfolders are visited in no set order.
						// Folders found inside are added back to p_htDirs and picked up by later
						// passes.
						IterateDirectories(myEnumerator.Key.ToString(), p_FilePattern , 
							ref p_htDirs, ref p_htFiles );
					}
				}
			}
			catch
			{}
		}


		public static void CreateFileList( string p_TargetDir, string [] p_FilePattern, 
			ref Hashtable p_htDirs, ref Hashtable p_htFiles, bool p_SearchSubdirs )
		{
			/// <summary>
			/// method:		CreateFileList
			/// 
			/// description:	Fills the hashtables with the files and
			///					subdirectories in the target directory
			///
			/// parameters:		string - p_TargetDir  - Target Directory
			///					string[] - p_FilePattern - Filetypes for search
			///					ref Hashtable - p_htDirs - reference to the collection of directory names
			///					ref Hashtable -  p_htFiles - reference to the collection of file names
			///					bool - p_SearchSubdirs - save files in subdirectories (or not)
			/// </summary>

			string sTargetDir;

			if (p_TargetDir.Length != 0)
			{sTargetDir = p_TargetDir;}
			else
			{sTargetDir = Directory.GetCurrentDirectory();}


			try
			{
				//get a list of the files in the target directory
				string[] driveFiles = null;
				ArrayList arrDriveFiles = new ArrayList();
				// A file that matches two patterns is listed twice in arrDriveFiles.
				foreach( string filter in p_FilePattern )
				{
					driveFiles = Directory.GetFiles(sTargetDir, filter);
					foreach( string file in driveFiles )
					{
						arrDriveFiles.Add(file);
					}
				}

				//get a list of subdirectories in the target directory
				string[] driveDirs = Directory.GetDirectories( sTargetDir );

				int i = 0;
				for ( i = 0; i < driveDirs.Length; i++ )
				{
					//Add the items to the dynamic array so we can can keep 
					//track of them separately
					p_htDirs.Add( driveDirs[i], driveDirs[i] );
				}

				i = 0;
				// A file matched by two patterns, or a key the caller already had, is listed once;
				// Hashtable.Add would throw and end the whole call through the outer catch.
				for ( i = 0; i < arrDriveFiles.Count; i++ )
				{
					//Add the items to the dynamic array so we can can keep 
					//track of them separately
					if ( !p_htFiles.ContainsKey( arrDriveFiles[i] ) )
						p_htFiles.Add( arrDriveFiles[i], arrDriveFiles[i]);
				}

				if ( p_SearchSubdirs)
				{
					//Iterate through subdirectories obtaining file and directory names
					//subdirectories will be removed from below collection as they are processed
					while ( p_htDirs.Count > 0 )
					{
						IDictionaryEnumerator myEnumerator = p_htDirs.GetEnumerator();
						myEnumerator.MoveNext();
						IterateDirectories(myEnumerator.Key.ToString(), p_FilePattern , 
							ref p_htDirs, ref p_htFiles );
					}
				}
			}
			catch
			{}
		}

		private static void IterateDirectories(string p_TargetDir, string p_FilePattern, ref Hashtable p_htDirs, 
			ref Hashtable p_htFiles)
		{
			try
			{
				string [] driveFiles = Directory.GetFiles( p_TargetDir, p_FilePattern);

				string [] driveDirs = Directory.GetDirectories( p_TargetDir );
	
				// The folder is removed only after both listings succeed. If either fails, the
				// catch removes it instead, so the loop in CreateFileList still makes progress.
				p_htDirs.Remove( p_TargetDir );
					
				Hashtable htDirs = new Hashtable( 5000 );
				Hashtable htFiles = new Hashtable( 5000 );


				int i = 0;
				int j = 0;

				for ( i = 0; i < driveDirs.Length; i++ )
				{
					try
					{
						// Add throws on a duplicate key. The per-item catch skips that entry and
						// keeps the rest, so an already known path does not stop the walk.
						p_htDirs.Add( driveDirs[i], driveDirs[i] );
						htDirs.Add( driveDirs[i], driveDirs[i] );
					}
					catch
					{}
				}

				for ( j = 0; j < driveFiles.Length; j++ )
				{
					try
					{
						// Keys and values are both the full path returned by GetFiles.
						p_htFiles.Add(driveFiles[j], driveFiles[j]);
						htFiles.Add( driveFiles[j], driveFiles[j] );
					}
					catch
					{}
				}
				
				while ( htDirs.Count > 0 )
				{
					IDictionaryEnumerator myDirEnumerator = htDirs.GetEnumerator();
					myDirEnumerator.MoveNext();
					htDirs.Remove( myDirEnumerator.Key.ToString() );
				}
				
				while ( htFiles.Count > 0 )
				{
					IDictionaryEnumerator myFileEnumerator = htFiles.GetEnumerator();
					myFileEnumerator.MoveNext();
					htFiles.Remove( myFileEnumerator.Key.ToString() );
				}
			}
			catch
			{
					// Unreadable folders land here. Removing the folder keeps the caller's loop
					// moving, and nothing from this folder is recorded.
					p_htDirs.Remove( p_TargetDir );
			}
		}

		private static void IterateDirectories(string p_TargetDir, string[] p_FilePattern, ref Hashtable p_htDirs, 
			ref Hashtable p_htFiles)
		{
			try
			{
				string[] driveFiles = null;
				ArrayList arrFiles = new ArrayList();
				foreach( string filter in p_FilePattern )
				{
					driveFiles = Directory.GetFiles( p_TargetDir, filter);
					foreach( string file in driveFiles )
					{
						arrFiles.Add(file);
					}
				}
				
				string [] driveDirs = Directory.GetDirectories( p_TargetDir );
	
				// As in the single-pattern overload, removal after listing keeps the caller's loop
				// finite.
				p_htDirs.Remove( p_TargetDir );
					
				Hashtable htDirs = new Hashtable( 5000 );
				Hashtable htFiles = new Hashtable( 5000 );


				int i = 0;
				int j = 0;

				for ( i = 0; i < driveDirs.Length; i++ )
				{
					try
					{
						p_htDirs.Add( driveDirs[i], driveDirs[i] );
						htDirs.Add( driveDirs[i], driveDirs[i] );
					}
					catch
					{}
				}

				for ( j = 0; j < arrFiles.Count; j++ )
				{
					try
					{
						// Duplicates from overlapping patterns are skipped here one by one, unlike
						// in the top-level folder.
						p_htFiles.Add(arrFiles[j], arrFiles[j]);
						htFiles.Add( arrFiles[j], arrFiles[j] );
					}
					catch
					{}
				}

				while ( htDirs.Count > 0 )
				{
					IDictionaryEnumerator myDirEnumerator = htDirs.GetEnumerator();
					myDirEnumerator.MoveNext();
					htDirs.Remove( myDirEnumerator.Key.ToString() );
				}
				
				while ( htFiles.Count > 0 )
				{
					IDictionaryEnumerator myFileEnumerator = htFiles.GetEnumerator();
					myFileEnumerator.MoveNext();
					htFiles.Remove( myFileEnumerator.Key.ToString() );
				}
			}
			catch
			{
					p_htDirs.Remove( p_TargetDir );
			}
		}
	}

}
