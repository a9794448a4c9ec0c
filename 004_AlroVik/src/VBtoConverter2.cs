/*
 * Each of a fixed set of form types gets a pair of static helpers that display a form instance
 * held in the caller's variable, swapping in a new instance when the old one has been disposed.
 * Every pair follows the same path: Show takes the instance by ref plus an integer flag, opens it
 * as a blocking dialog when the flag is positive, and otherwise hands off to the matching
 * ShowModeless overload. Because the parameter is ref, a replacement is written back into the
 * caller's variable, so later calls reach the live form. The class keeps no state; overload
 * resolution on the form's static type picks the pair.
 */
using System.Windows.Forms;
using Microsoft.VisualBasic;
using VB = Microsoft.VisualBasic;
using Scripting;
using Microsoft.Win32;
using VBDataTypes;

namespace AlroVik
{
	/// <summary>
	/// Static-only helper holding no fields; the form instances live in whatever variables callers
	/// pass by ref, and callers have to pass the variable they will use again rather than a
	/// temporary copy.
	/// </summary>
	public class VBtoConverter2
	{
		/// <summary>
		/// Non-blocking display: control returns to the caller at once and the form runs on the
		/// caller's message loop.
		/// </summary>
		public static void ShowModeless(ref frmMain pForm)
		{
			// A modeless form closed by the user is disposed by Windows Forms, so without this
			// swap a later Show on that reference would throw ObjectDisposedException. The new
			// instance starts from its constructor's defaults, and nothing from the closed form
			// carries over. A null reference throws NullReferenceException here, so callers need
			// to pass a created form.
			if (pForm.IsDisposed)
				pForm = new frmMain();
			// On a form that is already open, Show only sets it visible again; it does not create
			// a second window.
			pForm.Show();
		}
		public static void Show(ref frmMain pForm, int Modal)
		{
			// A closed form is disposed and ShowDialog throws on it, so the dialog branch too
			// gets a fresh instance first.
			if (pForm.IsDisposed)
				pForm = new frmMain();
			// Only strictly positive values block. For example Modal = 1 opens a dialog, while 0
			// or -1 fall through to the modeless branch. The result of ShowDialog is discarded, so
			// the caller cannot tell how the dialog was closed.
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Same disposed-check-then-Show sequence as the frmMain overload, typed for Form1 so the
		/// replacement is created with the right constructor.
		/// </summary>
		public static void ShowModeless(ref Form1 pForm)
		{
			if (pForm.IsDisposed)
				pForm = new Form1();
			pForm.Show();
		}
		/// <summary>
		/// Flag handling matches the frmMain version: positive blocks, zero or negative shows
		/// without blocking.
		/// </summary>
		public static void Show(ref Form1 pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new Form1();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// The ref parameter must be a variable of static type Form2; a variable typed as a base
		/// Form would not bind to this overload.
		/// </summary>
		public static void ShowModeless(ref Form2 pForm)
		{
			if (pForm.IsDisposed)
				pForm = new Form2();
			pForm.Show();
		}
		/// <summary>
		/// If this form is already open modelessly when a positive Modal arrives, ShowDialog throws
		/// InvalidOperationException because a visible form cannot be made modal.
		/// </summary>
		public static void Show(ref Form2 pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new Form2();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Overload for Form3, identical in control flow to the others; the created instance is
		/// only reachable through the caller's variable.
		/// </summary>
		public static void ShowModeless(ref Form3 pForm)
		{
			if (pForm.IsDisposed)
				pForm = new Form3();
			pForm.Show();
		}
		/// <summary>
		/// Dialog branch blocks the calling thread until Form3 closes; code after the caller's Show
		/// call runs only then.
		/// </summary>
		public static void Show(ref Form3 pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new Form3();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Parameterless construction is required of frmTestCommonDialog, since that is the only
		/// way these helpers rebuild a disposed instance.
		/// </summary>
		public static void ShowModeless(ref frmTestCommonDialog pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestCommonDialog();
			pForm.Show();
		}
		/// <summary>
		/// The Modal check happens after the disposed check, so both branches receive a usable
		/// frmTestCommonDialog.
		/// </summary>
		public static void Show(ref frmTestCommonDialog pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestCommonDialog();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Same pattern for frmTestVisible: replace when disposed, then show without blocking.
		/// </summary>
		public static void ShowModeless(ref frmTestVisible pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestVisible();
			pForm.Show();
		}
		/// <summary>
		/// Calling this repeatedly with Modal = 0 while the form is open keeps reusing one instance
		/// instead of stacking windows.
		/// </summary>
		public static void Show(ref frmTestVisible pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestVisible();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Any state set on a disposed frmTestFormProperty is lost here, because the replacement is
		/// freshly constructed.
		/// </summary>
		public static void ShowModeless(ref frmTestFormProperty pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestFormProperty();
			pForm.Show();
		}
		/// <summary>
		/// Worked case: a first call with Modal = 0 shows the form; after the user closes it, a
		/// call with Modal = 2 finds IsDisposed true, builds a new instance and opens it as a
		/// dialog.
		/// </summary>
		public static void Show(ref frmTestFormProperty pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestFormProperty();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Modeless helper for frmTestEvents; the form's own event handlers run on the same UI
		/// thread after this returns.
		/// </summary>
		public static void ShowModeless(ref frmTestEvents pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestEvents();
			pForm.Show();
		}
		/// <summary>
		/// A positive flag keeps the caller waiting inside ShowDialog while frmTestEvents handles
		/// its events.
		/// </summary>
		public static void Show(ref frmTestEvents pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestEvents();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Follows the shared sequence for frmTestListBox, with the instance written back through
		/// the ref parameter.
		/// </summary>
		public static void ShowModeless(ref frmTestListBox pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestListBox();
			pForm.Show();
		}
		/// <summary>
		/// Modal is an int, not a bool, so any positive count-like value such as 5 also selects the
		/// dialog branch.
		/// </summary>
		public static void Show(ref frmTestListBox pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestListBox();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Displays frmTestMsgBox without blocking, after replacing a disposed instance.
		/// </summary>
		public static void ShowModeless(ref frmTestMsgBox pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestMsgBox();
			pForm.Show();
		}
		public static void Show(ref frmTestMsgBox pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestMsgBox();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Each overload differs only in the concrete type constructed; the checks and calls are
		/// the same.
		/// </summary>
		public static void ShowModeless(ref frmTestString pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestString();
			pForm.Show();
		}
		public static void Show(ref frmTestString pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestString();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// frmTestDoWhile is shown modelessly here, so a long-running loop inside the form itself
		/// would still tie up the shared UI thread.
		/// </summary>
		public static void ShowModeless(ref frmTestDoWhile pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestDoWhile();
			pForm.Show();
		}
		public static void Show(ref frmTestDoWhile pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestDoWhile();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Modeless helper for frmTestSelect, reached directly or from its Show overload below.
		/// </summary>
		public static void ShowModeless(ref frmTestSelect pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestSelect();
			pForm.Show();
		}
		public static void Show(ref frmTestSelect pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestSelect();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Disposed frmTestMath references are replaced before Show, keeping the caller's variable
		/// valid for the next call.
		/// </summary>
		public static void ShowModeless(ref frmTestMath pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestMath();
			pForm.Show();
		}
		public static void Show(ref frmTestMath pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestMath();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// A frmTestTimer shown here keeps running after this method returns, until the user closes
		/// it.
		/// </summary>
		public static void ShowModeless(ref frmTestTimer pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestTimer();
			pForm.Show();
		}
		/// <summary>
		/// Blocking a frmTestTimer with a positive flag still lets its timer ticks arrive, since
		/// ShowDialog runs its own message loop.
		/// </summary>
		public static void Show(ref frmTestTimer pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestTimer();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestLen pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestLen();
			pForm.Show();
		}
		public static void Show(ref frmTestLen pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestLen();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Reuses the caller's frmTestArray while it is still alive, so reopening it keeps whatever
		/// state the instance holds.
		/// </summary>
		public static void ShowModeless(ref frmTestArray pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestArray();
			pForm.Show();
		}
		public static void Show(ref frmTestArray pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestArray();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestMisc pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestMisc();
			pForm.Show();
		}
		public static void Show(ref frmTestMisc pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestMisc();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// For frmTestGDI the fresh instance appears as newly constructed; nothing drawn on the old
		/// instance carries over.
		/// </summary>
		public static void ShowModeless(ref frmTestGDI pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestGDI();
			pForm.Show();
		}
		public static void Show(ref frmTestGDI pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestGDI();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestCursor pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestCursor();
			pForm.Show();
		}
		public static void Show(ref frmTestCursor pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestCursor();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Same replace-then-show sequence, bound to frmTestTypeCast by the static type of the
		/// argument.
		/// </summary>
		public static void ShowModeless(ref frmTestTypeCast pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestTypeCast();
			pForm.Show();
		}
		public static void Show(ref frmTestTypeCast pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestTypeCast();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestLike pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestLike();
			pForm.Show();
		}
		public static void Show(ref frmTestLike pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestLike();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestExpression pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestExpression();
			pForm.Show();
		}
		public static void Show(ref frmTestExpression pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestExpression();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Modeless path for frmTestModuleClass; the method returns before the user interacts with
		/// the form.
		/// </summary>
		public static void ShowModeless(ref frmTestModuleClass pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestModuleClass();
			pForm.Show();
		}
		public static void Show(ref frmTestModuleClass pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestModuleClass();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestReDim pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestReDim();
			pForm.Show();
		}
		public static void Show(ref frmTestReDim pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestReDim();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// No exception handling here: an exception thrown by the frmTestOnError constructor or by
		/// Show propagates to the caller.
		/// </summary>
		public static void ShowModeless(ref frmTestOnError pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestOnError();
			pForm.Show();
		}
		public static void Show(ref frmTestOnError pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestOnError();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestListView pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestListView();
			pForm.Show();
		}
		public static void Show(ref frmTestListView pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestListView();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// frmTestControlArrays is rebuilt whole when disposed, so its controls are recreated by
		/// the constructor rather than restored.
		/// </summary>
		public static void ShowModeless(ref frmTestControlArrays pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestControlArrays();
			pForm.Show();
		}
		public static void Show(ref frmTestControlArrays pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestControlArrays();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestAutoDim pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestAutoDim();
			pForm.Show();
		}
		public static void Show(ref frmTestAutoDim pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestAutoDim();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestInputBox pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestInputBox();
			pForm.Show();
		}
		public static void Show(ref frmTestInputBox pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestInputBox();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Replacement and display for frmTestPropertyGetLet, following the same two steps as every
		/// other overload.
		/// </summary>
		public static void ShowModeless(ref frmTestPropertyGetLet pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestPropertyGetLet();
			pForm.Show();
		}
		public static void Show(ref frmTestPropertyGetLet pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestPropertyGetLet();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Modeless display of frmTestPrinter; the caller continues while the form stays open.
		/// </summary>
		public static void ShowModeless(ref frmTestPrinter pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestPrinter();
			pForm.Show();
		}
		public static void Show(ref frmTestPrinter pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestPrinter();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestTabStrip pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestTabStrip();
			pForm.Show();
		}
		public static void Show(ref frmTestTabStrip pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestTabStrip();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestNamedArgs pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestNamedArgs();
			pForm.Show();
		}
		public static void Show(ref frmTestNamedArgs pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestNamedArgs();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestFontProperty pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestFontProperty();
			pForm.Show();
		}
		public static void Show(ref frmTestFontProperty pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestFontProperty();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// For frmTestPaint, Show makes the form visible and its painting happens later, when the
		/// message loop processes paint messages.
		/// </summary>
		public static void ShowModeless(ref frmTestPaint pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestPaint();
			pForm.Show();
		}
		public static void Show(ref frmTestPaint pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestPaint();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestStatusBar pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestStatusBar();
			pForm.Show();
		}
		public static void Show(ref frmTestStatusBar pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestStatusBar();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestTreeView pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestTreeView();
			pForm.Show();
		}
		public static void Show(ref frmTestTreeView pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestTreeView();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// frmTestDeclare follows the shared pattern with no extra checks.
		/// </summary>
		public static void ShowModeless(ref frmTestDeclare pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestDeclare();
			pForm.Show();
		}
		public static void Show(ref frmTestDeclare pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestDeclare();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		public static void ShowModeless(ref frmTestExtConsts pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestExtConsts();
			pForm.Show();
		}
		public static void Show(ref frmTestExtConsts pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestExtConsts();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Keeps the caller's frmTestDate variable pointing at a live instance before showing it.
		/// </summary>
		public static void ShowModeless(ref frmTestDate pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestDate();
			pForm.Show();
		}
		public static void Show(ref frmTestDate pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestDate();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
		/// <summary>
		/// Last pair in the class, for frmTestFileSystemObject; a dead instance is swapped out
		/// before display.
		/// </summary>
		public static void ShowModeless(ref frmTestFileSystemObject pForm)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestFileSystemObject();
			pForm.Show();
		}
		/// <summary>
		/// Modal above zero blocks until frmTestFileSystemObject closes; otherwise control passes
		/// to the overload above and returns at once.
		/// </summary>
		public static void Show(ref frmTestFileSystemObject pForm, int Modal)
		{
			if (pForm.IsDisposed)
				pForm = new frmTestFileSystemObject();
			if (Modal > 0)
				pForm.ShowDialog();
			else
				VBtoConverter2.ShowModeless(ref pForm);
		}
	}

}
