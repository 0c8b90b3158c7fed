namespace LPCalcCs
{
    /// <summary>
    /// Revised simplex. q holds the basis inverse, with row 0 for the objective. Tableau entries
    /// are rebuilt from q and a only when they are needed.
    /// </summary>
    public  class  LPCalc {
 double[,] jk=new double[MMAX,NMAX];
double[,] a=new double[MMAX+1,NMAX+1];  /* [0..m,0..n] */
double[] c=new double[NMAX+1];          /* [1..n] */
double[,] q=new double[MMAX+1,MMAX+1];  /* [0..m,0..m] her q[k][k]=1.0 sonst 0 */
double[] pivotcolumn=new double[MMAX+1];/* [0..m] */
int[] col=new int[MMAX+1];      /* [0..m] */
int[] row=new int[NMAX+2*MMAX+1]; /* [1..n+2m] */
int[] nonzero_row=new int[NMAX+2*MMAX+1];  /* [1..n+2m] */
char[] inequality=new char[MMAX+1];   /* [0..m] */

   const double MINUS = -1.0e-10;
   const double EPS = 1.0e-11;
   const double LARGE = 1.0E30;
   const int MMAX = 100;  /* max # constraints + 1   */
   const int NMAX = 50;  /* max # variables + 1 */
   int  m,n, n1,n2,n3,	/* # constraints,variables */
        /* 	  n1+1..n2: temporary variables  */
	/*	n2+1..n3: slack/surplus variable */
        jmax;                      

  void readdata(int col, int row,
                double[] mkeisu, double[,] jkeisu, char[] tkeisu)
  {
    int j, i;

    n = col;
    m = row + 1;

    for(j=1; j<=n; j++)  c[j] = mkeisu[j];
    c[0] = -mkeisu[0];

    /* determine inequalities, right hand side,
       and make the right hand side nonnegative   */
    for(i=1; i<=m; i++) {
      for(j=1; j<=n; j++) a[i,j] = jkeisu[i-1,j];
      inequality[i] = tkeisu[i-1];
      a[i,0] = jkeisu[i-1,0];

      // A row with a negative right-hand side is flipped, so every RHS is nonnegative and the
      // starting slack/artificial basis is feasible. A '>' row with zero RHS becomes '<', so it
      // needs no artificial.
      if (a[i,0] < 0) {
        if (inequality[i] == '>') inequality[i] = '<';
        else if (inequality[i] == '<') inequality[i] = '>';
        for(j=0; j<=n; j++) a[i,j] = -a[i,j];
      }
      else if (a[i,0] == 0 && inequality[i] == '>') {
        inequality[i] = '<';

        for(j=1; j<=n; j++) a[i,j] = -a[i,j];
      }
    }
  }

  /// <summary>
  /// Column layout: 1..n real variables, n+1..n1 surplus for '&gt;' rows, n1+1..n2 slack for '&lt;'
  /// rows, n2+1..n3 artificial for '&gt;' and '=' rows.
  /// </summary>
  void prepare() {  
    int i,k;

    for(k=0; k<row.Length; k++) row[k] = 0;
    for(k=0; k<=n; k++) a[0,k] = 0.0;

    n1 = n;
    
    for(i=1; i<=m; i++)         /* > type inequality */
      if (inequality[i] == '>') {
        ++n1;
        nonzero_row[n1] = i;
        }


    n2 = n1;

    for(i=1; i<=m; i++)   /* < type inequality (basic var) */
      if (inequality[i] == '<') {
	++n2;
	col[i] = n2;
	row[n2] = nonzero_row[n2] = i;
      }


    n3 = n2;

    for(i=1; i<=m; i++)    /* > and = type inequality (real slack) */
      if (inequality[i] != '<') {
	++n3;
	col[i] = n3;
	row[n3] = nonzero_row[n3] = i;
      }

    // The basis starts as the identity: each row's basic variable is its own slack or artificial.
    for(i=0; i<=m; i++) for(k=0; k<=m; k++) q[i,k] = (i == k) ? 1.0 : 0.0;
  }








  double tableau(int i, int j) {
    /* return entry of tableau's row i, column j */
    int k;
    double dValue;

    // Rows marked -1 after phase 1 read as all zero, so they never become the pivot row.
    if (col[i] < 0) return(0.0);
    else if (j <= n) {
      dValue = 0;
      for(k=0; k<=m; k++) {
	dValue += q[i,k]*a[k,j];
	}
      return(dValue);
      }
    else {
      // Columns beyond n are unit vectors at nonzero_row[j], so the entry is that q element.
      // Surplus columns carry -1, and in row 0 artificial columns add their phase-1 cost of 1.
      dValue = q[i,nonzero_row[j]];

      if (j <= n1) return(-dValue);
      if (j <= n2 || i != 0) return(dValue);
      else                     return(dValue+1);
      }
  }


  void writetableau(int ipivot,int jpivot) {
    int k,l;

  }


  void pivot(int ipivot,int jpivot) {
    int i,j;
    double z;

    z = pivotcolumn[ipivot];
    // pivotcolumn must already hold the entering column for rows 0..m. Column 0 of q is never
    // changed, so a[0,*] stays in row 0 only.
    for(j=1; j<=m; j++) q[ipivot,j] = q[ipivot,j] / z;

    for(i=0; i<=m; i++)
      if (i != ipivot) {
        z = pivotcolumn[i];
        for(j=1; j<=m; j++) q[i,j] = q[i,j] - q[ipivot,j]*z;
      }

    // The leaving variable becomes nonbasic before the entering one takes its row.
    row[col[ipivot]] = 0;
    col[ipivot] = jpivot;
    row[jpivot] = ipivot;
  }



  int minimize() {
    /* at each stage find pivotcolumn and pivotrow,
    doing pivot operation if pivot doesn't gives direct optimum
    return(1) if unbounded  */
      int ipivot,j,icount;

      icount=0;
      // At most 10000 pivots; leaving the loop this way still returns 0.
      while(icount<10000 ) {
	/* index of first col s.t. entry of
	     objective row is negative now compute the column
	     because there are too many to compute and store */
       for(j=1; j<=jmax; j++)
	  if (row[j] == 0) {
	    (pivotcolumn)[0] = tableau(0,j);
	    // The first nonbasic column below MINUS enters. If there is none, the current basis is
	    // optimal.
	    if ((pivotcolumn)[0] < MINUS) break;
	    }
	if(j>jmax) break;
     /*Now find the pivot row-smallest non-neg ratio of RHS to pivot column
	 * ties go to the first such row */
        var temp=LARGE;
        ipivot=0;
        for(var i=1; i<=m ; i++) {
          (pivotcolumn)[i] = tableau(i,j);
	  if ((pivotcolumn)[i] > EPS)  {
            double ratio=tableau(i,0)/(pivotcolumn)[i] ;
            if (ratio < temp)   {
              ipivot=i;
              temp=ratio;
              }
	    }
         }

	  // With no positive entry in the entering column, the objective decreases without bound.
	  if (ipivot == 0)  {   /* unbounded */
        return(1);
          }

	  writetableau(ipivot,j);
	  pivot(ipivot,j);
	  ++icount;
	  }
      writetableau(-1,-1);
      return(0);
    }


  int phase1() {
    int j,k;
    double z;

    jmax=n3;			/* last column=last slack variable */
                                /* main concern: true variables */
                                /* 	      and first two types of slack */
				/* only last type of slack (n2+1..n3) */
                                /*        have the option of leaving basis */

    for(j=0; j<=m; j++)	/* zero objective function */
      if (col[j] > n2) q[0,j] = -1.0;

    // Row 0 now subtracts every row whose basic variable is artificial, so it minimizes the sum of
    // artificials.
    if (minimize()!=0)   /* infeasible or unbounded */
       return(1);

    // A value left below MINUS means the artificials cannot all reach zero, so there is no
    // feasible point.
    if ((tableau(0,0) < MINUS)) {
      return(1);
      }

    /* 1 subtraction back including temporary variables in preparation */
    /* for phase II */
     for(j=1; j<=m; j++)
      if (col[j] > n2) {
        // Artificials still basic (at zero) have their rows dropped from phase 2.
        col[j] = -1;
	}

    // Row 0 is rebuilt as c minus c_B times the basis inverse, so basic real variables start phase
    // 2 with zero reduced cost.
    q[0,0] = 1.0;
    for(j=1; j<=m; j++) q[0,j] = 0.0;
    for(j=1; j<=m; j++)	{ /* calculate new last row by row rotation */
      k = col[j];
      if (k > 0 && k <= n && (z=c[k]) != 0) {
        for(k=1; k<=m; k++) q[0,k] = q[0,k] - q[j,k]*z;
	}
      }
    return(0);
  }

  int phase2() {
    int j,k;

    jmax = n2;                    /* last column=last temporary variable */
    for(k=0; k<=n; k++) a[0,k] = c[k];
    return(minimize());
  }

  void report(double[] result) {
    int k;
    int row_j;

    // result is 0-based while variables are 1-based. Nonbasic variables report 0.
    for( k=1; k<=n; k++)  {
      result[k-1] = 0.0;
      if ((row_j=row[k]) != 0) {
        result[k-1] = tableau(row_j,0);
	}
      }
  }



 public int funcLpCalc( int flg,int col, int row,double[] mkeisu, double[,] jkeisu, char[] tkeisu,double[] result)
 {
    int i,j;


  {
  // Maximizing negates mkeisu while it is read, restores it, and then minimizes.
  if(flg!=0) {
    for( j=0; j<=col; j++)
      {
	mkeisu[j]*=-1;
      }
  }


  readdata(col, row, mkeisu, jkeisu, tkeisu);
  if(flg!=0) {
    for( j=0; j<=col; j++) mkeisu[j]*=-1;
  }
  prepare();

  // Phase 1 runs only when some '>' or '=' row added an artificial. A failure returns 1 before
  // result is written.
  if (n3!=n2) if(phase1() != 0 )  return 1;
  if(phase2()!=0 )    return 1;

  report(result);
  return 0;
  }




  }

    }
}
